' Runs the main form's login at startup, its shutdown, and its theme selection. On Shown, stored
' license-check messages are reported and web update is checked. Then either a remote connection
' is made at once, when the service executable is not next to the application, or
' CheckLoginStartup uses the registry access-control flag to choose between a remote login and
' loading the local configuration. FormClosing asks about unsaved changes, saves UI settings and
' the docking layout, encrypts config files when access control is on, and logs off or aborts the
' server channel; FormClosed then closes every form still open. Globals such as bNoSave, gStartup,
' gRemoteConnected, gActiveAccount and server link these steps, and a failed login sets bNoSave so
' closing skips all saving.
Imports System.ComponentModel
Imports System.IO
Imports MindFusion.Diagramming
Imports MindFusion.Diagramming.WinForms
Imports MindFusion.Diagramming.WinForms.Controls

Imports System.ServiceModel
Imports System.ServiceModel.Channels
Imports System.ServiceModel.Description
Imports TalleTro.ManagerServices.wcfServer
Imports System.Drawing.Imaging
Imports ComponentFactory.Krypton.Toolkit
Imports ComponentFactory.Krypton.Navigator
Imports ComponentFactory.Krypton.Docking
Imports ComponentFactory.Krypton.Workspace

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

#Region "startup / closing"
    ''' <summary>
    ''' Returns True when the form may go on running and False when the caller should close it. With
    ''' bForce True the registry flag is ignored and a remote connection is always attempted.
    ''' </summary>
    Private Function CheckLoginStartup(ByVal bForce As Boolean) As Boolean
        Dim StoredAccessControl As Object = Nothing

        Try
            ' The key is opened read-only. If it does not exist, managerKey is Nothing and
            ' GetValue throws; the empty catch then leaves StoredAccessControl as Nothing.
            Using managerKey As Microsoft.Win32.RegistryKey = My.Computer.Registry.LocalMachine.OpenSubKey("Software\" & gInfo.Company & "\" & gInfo.ProductNameShort & "\Manager", False)
                StoredAccessControl = managerKey.GetValue("AccessControl") 'read value
            End Using
        Catch ex As System.Exception

        End Try

        ' Turning a missing value into an empty string keeps the ToString calls below from
        ' throwing. An empty value with bForce False skips the whole block and goes straight to
        ' the common tail.
        If StoredAccessControl Is Nothing Then
            StoredAccessControl = ""
        End If
        Try
            If StoredAccessControl.ToString <> "" Or bForce Then
                If bForce = False Then
                    'unlock registry entry
                    StoredAccessControl = DecryptString128Bit(StoredAccessControl.ToString, GetMachineID)
                    ' The decrypted text becomes "0" when it reads "AccessControlDisabled" or is
                    ' empty, and "1" for any other text. The menu's Checked then gets this through
                    ' VB string-to-Boolean conversion, so "1" gives True and "0" gives False.
                    If StoredAccessControl.ToString = "AccessControlDisabled" Or StoredAccessControl.ToString = "" Then
                        StoredAccessControl = "0"
                    Else
                        StoredAccessControl = "1"
                    End If
                    'check registry value
                    mnuOptionsAccessControl.Checked = StoredAccessControl.ToString
                Else
                    ' On the forced path the value is cleared, so the "1" test below passes only
                    ' because of bForce.
                    StoredAccessControl = ""
                End If

                If StoredAccessControl.ToString = "1" Or bForce Then
                    If bForce Then
                        'force remote connect
                        If RemoteConnect(False, False) Then
                            ' RemoteConnect can return True without a connection having been made;
                            ' on the forced path that still counts as failure.
                            If gRemoteConnected = False Then
                                Return False
                            End If

                            ' Resets the document, then selects the first page after index 0 that
                            ' is both visible and enabled. Page 0 is never chosen here.
                            gDocument.Reset()
                            If navDaemons.Pages.Count > 0 Then
                                For i As Integer = 1 To navDaemons.Pages.Count - 1
                                    If navDaemons.Pages(i).Visible And navDaemons.Pages(i).Enabled Then
                                        navDaemons.SelectedIndex = i
                                        Exit For
                                    End If
                                Next
                            End If

                        Else
                            Return False
                        End If

                    Else
                        'initial
                        If RemoteConnect(False, True) Then
                            ' Initial login path. If the connection did not come up, startup
                            ' continues only for a local server with a logged-in user name. Every
                            ' other case sets bNoSave, so FormClosing will not save settings for a
                            ' session that never logged in.
                            If gRemoteConnected = False Then
                                If gActiveAccount Is Nothing Then
                                    bNoSave = True
                                    Return False
                                End If
                                If lRemoteServer = "localhost" And gActiveAccount.Username <> "" Then
                                    'just switch to manager

                                Else
                                    bNoSave = True
                                    Return False
                                End If
                            End If

                        Else
                            ' A failed connect aborts the WCF channel through ICommunicationObject
                            ' and marks the session as disconnected. Any exception from this
                            ' cleanup is ignored before the method returns False.
                            Try
                                CType(server, ICommunicationObject).Abort()
                                server = Nothing
                                gRemoteConnected = False
                                bNoSave = True
                            Catch ex As Exception
                            End Try

                            Return False
                        End If
                    End If
                Else
                    'access control is disabled
                    'load config
                    gStartup = False
                    ' Access control is off, so the shared INI from the Config folder is loaded
                    ' and the daemon pages are built while gStartup is False. gStartup is set True
                    ' again before logon privileges are applied.
                    LoadPooling(gInfo.StartupDir & "\Config\" & gInfo.SharedIni)
                    InitDaemonPages(gInfo.NumDaemons, False)
                    gStartup = True
                    SetLogonPrivileges(gInfo.NumDaemons)
                End If
            End If

            ' Common tail, reached by every path that did not return early, including an empty
            ' registry value with bForce False.
            gStartup = True
            gDocument.Reset()

            ' This runs only when the first page is still selected and there is more than one
            ' page. It moves to the first visible page and, unlike the forced path, does not check
            ' Enabled.
            If navDaemons.Pages.Count > 1 Then
                If navDaemons.SelectedIndex = 0 Then
                    For i As Integer = 1 To navDaemons.Pages.Count - 1
                        If navDaemons.Pages(i).Visible = True Then
                            navDaemons.SelectedIndex = i
                            Exit For
                        End If
                    Next
                End If
            End If

            Return True
        Catch ex As Exception
            ' Any exception is shown under the method's name and returns False, so frmMain_Shown
            ' closes the form.
            MessageBox.Show(ex.Message, "CheckLoginStartup", MessageBoxButtons.OK, MessageBoxIcon.Warning)

            Return False
        End Try
    End Function


    Private Sub frmMain_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Try
            ' The splash screen is closed first so that it cannot stay open over the save prompt.
            If frmSplash.Visible Then
                frmSplash.Close()
            End If
            'clean up
            Dim yes As DialogResult

            ' When bNoSave is set, the unsaved-changes prompt, the config encryption and all
            ' settings saving below are skipped.
            If bNoSave = False Then
                gStartup = False

                ' Yes saves through MainSave. Cancel restores gStartup and cancels the close. No
                ' resets the document, dropping its changes.
                If gDocument.isChanged Then
                    yes = MessageBox.Show("There are unsaved changes! Save now?", "Attention", MessageBoxButtons.YesNoCancel, MessageBoxIcon.Question)
                    If yes = DialogResult.Yes Then
                        MainSave(False, False, False, True, False)
                    ElseIf yes = DialogResult.Cancel Then
                        gStartup = True
                        e.Cancel = True
                        Exit Sub
                    ElseIf yes = DialogResult.No Then
                        gDocument.Reset()
                    End If
                End If
                ' A "Show" tooltip means the workflow list is collapsed. The list is reopened to
                ' listWidth first so that the SplitterMain value saved later is the open width.
                Select Case tsMainOpenClose.ToolTipText
                    Case "Show Workflow List"
                        kSplitMain.SplitterDistance = listWidth
                        tsMainOpenClose.ToolTipText = "Hide Workflow List"
                End Select

                ' The services window is disposed and the refresh timers are stopped before any
                ' files are touched.
                frmManageServices.Dispose()
                tmrStatusRefresh.Enabled = False
                tmrLogRefresh.Enabled = False

                ' With access control on, every file in the Config folder that isEncrypted reports
                ' as plain is encrypted on exit.
                If mnuOptionsAccessControl.Checked Then
                    For Each ffile As String In Directory.GetFiles(Application.StartupPath & "\Config")
                        If isEncrypted(ffile) = False Then
                            EncryptFile(ffile)
                        End If
                    Next
                End If
            End If
            ' These timers are stopped whether or not bNoSave is set.
            tmrDiagram.Enabled = False
            tmrQueueInfo.Enabled = False
            tmrTimeout.Enabled = False

            If bNoSave = False Then

                ' The window is maximized first, so the column widths and splitter distance saved
                ' below come from the maximized layout.
                Me.WindowState = FormWindowState.Maximized

                'save settings
                SaveSetting(gInfo.Company & "_" & gInfo.ProductNameShort, "Config", "MainCol1width", myView.Columns(0).Width.ToString)
                ' Five column widths are stored under the Company_ProductNameShort\Config key.
                ' myView needs at least five columns, otherwise the outer catch shows the error.
                SaveSetting(gInfo.Company & "_" & gInfo.ProductNameShort, "Config", "MainCol2width", myView.Columns(1).Width.ToString)
                SaveSetting(gInfo.Company & "_" & gInfo.ProductNameShort, "Config", "MainCol3width", myView.Columns(2).Width.ToString)
                SaveSetting(gInfo.Company & "_" & gInfo.ProductNameShort, "Config", "MainCol4width", myView.Columns(3).Width.ToString)
                SaveSetting(gInfo.Company & "_" & gInfo.ProductNameShort, "Config", "MainCol5width", myView.Columns(4).Width.ToString)

                SaveRecentList()

                SaveSetting(gInfo.Company & "_" & gInfo.ProductNameShort, "Config", "LogviewSize", tsLogViewSize.Text)
                SaveSetting(gInfo.Company & "_" & gInfo.ProductNameShort, "Config", "SplitterMain", kSplitMain.SplitterDistance.ToString)

                SaveSetting(gInfo.Company & "_" & gInfo.ProductNameShort, "Config", "ShowDaemonStatus", mnuViewDaemonStatus.Checked.ToString)
                SaveSetting(gInfo.Company & "_" & gInfo.ProductNameShort, "Config", "WebUpdate", mnuHelpWebUpdateAutocheck.Checked.ToString)
                SaveSetting(gInfo.Company & "_" & gInfo.ProductNameShort, "Config", "HideDisabledWorkflows", mnuWorkflowsHide.Checked.ToString)

                ' Each non-empty search term is followed by MASTER_SEP_A. For example, items "a",
                ' "" and "b" give "a" SEP "b" SEP, with a trailing separator.
                Dim historyfields As String = ""
                For Each element In tsLogFind.Items
                    If element.ToString <> "" Then
                        historyfields &= element.ToString() & MASTER_SEP_A
                    End If
                Next
                SaveSetting(gInfo.Company & "_" & gInfo.ProductNameShort, "Config", "FindHistory", historyfields)

                'save dockings
                If noDockSave = False Then
                    ' The docking layout is saved per Windows user as <USERNAME>.config in the
                    ' Workspace folder, unless noDockSave is set.
                    myDockingManager1.SaveConfigToFile(gInfo.StartupDir & "\Workspace\" & Environment.GetEnvironmentVariable("USERNAME") & ".config")
                End If
            End If

            ' When connected to a non-local server, the local directory named by GetConfigRemote
            ' is deleted if its name contains ".Remote".
            If lRemoteServer <> "localhost" Then
                If GetConfigRemote(False).Contains(".Remote") Then
                    If DirectoryExists(Application.StartupPath & "\" & GetConfigRemote(False)) Then
                        Directory.Delete(Application.StartupPath & "\" & GetConfigRemote(False), True)
                    End If
                End If
            End If

            Try
                ' And binds tighter than Or, so this reads as (connected And not localhost) Or an
                ' active account exists.
                If gRemoteConnected And lRemoteServer <> "localhost" Or gActiveAccount IsNot Nothing Then
                    ' An admin session on localhost only logs its logoff and clears
                    ' RemoteStatusInfoLocal in the registry. Every other session asks the server
                    ' for "requestlogoff" with its session id.
                    If gActiveAccount IsNot Nothing AndAlso (gActiveAccount.Username.ToUpper = "ADMIN" And lRemoteServer = "localhost") Then
                        LogMessageRemoteControl("Logoff:admin@localhost", LogMessageEnum.eNormal, True)
                        My.Computer.Registry.SetValue("HKEY_LOCAL_MACHINE\Software\" & gInfo.Company & "\" & gInfo.ProductNameShort, "RemoteStatusInfoLocal", "")
                    Else
                        If server IsNot Nothing Then
                            server.Task(serverSessionID, "requestlogoff", Nothing)
                        End If
                    End If
                    ' The channel is aborted and the session id is cleared in either case. The
                    ' inner catch ignores failures, including a server that is already Nothing.
                    CType(server, ICommunicationObject).Abort()
                    server = Nothing
                    serverSessionID = ""
                End If

            Catch ex As Exception

            End Try
        Catch ex As Exception
            ' Any other failure during closing is shown, and the form still closes.
            MessageBox.Show(ex.Message, "FormClosing", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

    ''' <summary>
    ''' Each pass closes and disposes OpenForms(0). Closing removes a form from the collection, so
    ''' the count shrinks until the loop ends. Any exception ends the process with End.
    ''' </summary>
    Private Sub frmMain_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        Try
            While My.Application.OpenForms.Count > 0
                Dim openForm As System.Windows.Forms.Form = My.Application.OpenForms(0)
                openForm.Close()
                openForm.Dispose()
            End While
        Catch ex As Exception
            End
        End Try
    End Sub

    Private Sub frmMain_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        Try
            ' gBootup is cleared once the form is first shown.
            gBootup = False
            gDocument.Reset()
            Me.BringToFront()

            If gInfo.DoOnlineCheck Then
                ' The stored message has fields split by ":::"; field 2 is the text that is shown
                ' and field 1 is a day count. If a field is missing, the exception is swallowed
                ' and no message is shown.
                If gLastOnlineCheckMessage <> "LICENSE_OK" And gLastOnlineCheckMessage <> "" Then
                    Try
                        ' For a blocked license, the registration name and company are cleared
                        ' before the warning.
                        If Split(gLastOnlineCheckMessage, ":::", -1, CompareMethod.Text)(2) = "ERROR_LICENSE_BLOCKED" Then
                            'blocked license
                            regName = ""
                            regCompany = ""

                            ' The days left are OnlineCheckGracePeriod minus field 1. For example,
                            ' a 30-day grace period with field 1 "10" gives "within 20 days".
                            MessageBox.Show(Split(gLastOnlineCheckMessage, ":::", -1, CompareMethod.Text)(2) & vbCrLf & vbCrLf & "Your license is blocked!" & vbCrLf & vbCrLf & "For more info contact " & gInfo.OnlineCheckSupport, "License Check Failed", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        ElseIf gLastOnlineCheckMessage.Contains("LICENSE_OK:::") Then
                            'still in grace period
                            MessageBox.Show(Split(gLastOnlineCheckMessage, ":::", -1, CompareMethod.Text)(2) & vbCrLf & vbCrLf & "Your license needs to be re-activated within " & CInt(gInfo.OnlineCheckGracePeriod - Int32.Parse(Split(gLastOnlineCheckMessage, ":::", -1, CompareMethod.Text)(1))).ToString & " days!" & vbCrLf & vbCrLf & "For more info contact " & gInfo.OnlineCheckSupport, "License Check Failed", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                        End If
                    Catch ex As Exception

                    End Try
                End If
            End If

            'check webupdate
            If gInfo.WebUpdatePath <> "" Then
                ' The default "1" converts to True, so auto-check is on unless it has been saved
                ' as off.
                mnuHelpWebUpdateAutocheck.Checked = GetSetting(gInfo.Company & "_" & gInfo.ProductNameShort, "Config", "WebUpdate", "1")

                CheckWebUpdate(False)
            End If

            ' With no service executable next to the application, the form works as a remote-only
            ' client. The account menus are enabled and a connection is made at once, and any
            ' failure closes the form.
            If FileExists(Application.StartupPath & "\" & gInfo.ServiceName & ".exe") = False Then
                mnuOptionsManageAccounts.Enabled = True
                mnuOptionsSetAdminPassword.Enabled = True

                If RemoteConnect(False, False) = True Then
                    If gRemoteConnected = False Then
                        Me.Close()
                        Exit Sub
                    End If
                Else
                    Me.Close()
                    Exit Sub
                End If

                gDocument.Reset()

                ' Selects the first page after index 0 that is both visible and enabled, the same
                ' rule as the forced login.
                For i As Integer = 1 To navDaemons.Pages.Count - 1
                    If navDaemons.Pages(i).Visible And navDaemons.Pages(i).Enabled Then
                        navDaemons.SelectedIndex = i
                        Exit For
                    End If
                Next
            Else
                ' With the service present, CheckLoginStartup decides whether the session may go
                ' on; False closes the form.
                If CheckLoginStartup(False) = False Then
                    'no login
                    Me.Close()
                    Exit Sub
                End If
            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message, "MainShown", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
#End Region

    ''' <summary>
    ''' Index counts retries. The first exception switches to style "1" and tries again; a second
    ''' exception exits without saving the style.
    ''' </summary>
    Private Sub SetMainStyle(ByVal styleIndex As String)
        Dim Index As Integer = 0

StartEval:
        Try
            ' Every style menu check is cleared first, so only the style that gets applied ends up
            ' checked.
            mnuStyle1.Checked = False
            mnuStyle2.Checked = False
            mnuStyle3.Checked = False
            mnuStyle4.Checked = False
            mnuStyle5.Checked = False
            mnuStyle6.Checked = False
            mnuStyle7.Checked = False
            mnuStyle8.Checked = False
            mnuStyle9.Checked = False
            mnuStyle10.Checked = False
            mnuStyle11.Checked = False
            mnuStyle12.Checked = False
            mnuStyle13.Checked = False

            For Each element In mnuStyleMore.DropDownItems
                CType(element, ToolStripMenuItem).Checked = False
            Next

            ' Values "1" to "13" select built-in Krypton palette modes.
            Select Case styleIndex
                Case "1"
                    KryptonManagerMain.GlobalPaletteMode = PaletteModeManager.Office2010Black
                    mnuStyle1.Checked = True
                Case "2"
                    KryptonManagerMain.GlobalPaletteMode = PaletteModeManager.Office2010Blue
                    mnuStyle2.Checked = True
                Case "3"
                    KryptonManagerMain.GlobalPaletteMode = PaletteModeManager.Office2010Silver
                    mnuStyle3.Checked = True
                Case "4"
                    KryptonManagerMain.GlobalPaletteMode = PaletteModeManager.Office2010White
                    mnuStyle4.Checked = True
                Case "5"
                    KryptonManagerMain.GlobalPaletteMode = PaletteModeManager.Microsoft365BlueDarkMode
                    mnuStyle5.Checked = True
                Case "6"
                    KryptonManagerMain.GlobalPaletteMode = PaletteModeManager.Microsoft365SilverDarkMode
                    mnuStyle6.Checked = True
                Case "7"
                    KryptonManagerMain.GlobalPaletteMode = PaletteModeManager.Microsoft365Black
                    mnuStyle7.Checked = True
                Case "8"
                    KryptonManagerMain.GlobalPaletteMode = PaletteModeManager.ProfessionalSystem
                    mnuStyle8.Checked = True
                Case "9"
                    KryptonManagerMain.GlobalPaletteMode = PaletteModeManager.Microsoft365White
                    mnuStyle9.Checked = True
                Case "10"
                    KryptonManagerMain.GlobalPaletteMode = PaletteModeManager.Office2007BlackDarkMode
                    mnuStyle10.Checked = True
                Case "11"
                    KryptonManagerMain.GlobalPaletteMode = PaletteModeManager.Office2007WhiteDarkMode
                    mnuStyle11.Checked = True
                Case "12"
                    KryptonManagerMain.GlobalPaletteMode = PaletteModeManager.Microsoft365BlackDarkMode
                    mnuStyle12.Checked = True
                Case "13"
                    KryptonManagerMain.GlobalPaletteMode = PaletteModeManager.ProfessionalSystemDarkMode
                    mnuStyle13.Checked = True
                Case Else
                    ' Any other value is taken as the name of a custom style. styles.dat is
                    ' unzipped and split into entries on ":::#:::"; each entry holds a name and
                    ' palette data separated by ":::@:::".
                    myPalette = New KryptonPalette()

                    If FileExists(Application.StartupPath & "\styles.dat") Then
                        Dim SplitPages() As String = Split(UnZip(File.ReadAllText(Application.StartupPath & "\styles.dat", System.Text.Encoding.Default), False), ":::#:::", -1, CompareMethod.Text)
                        For Each element2 In SplitPages
                            'check
                            If Split(element2, ":::@:::", -1, CompareMethod.Text)(0) = styleIndex Then
                                ' The matching entry's data is imported into a new palette, and
                                ' the More menu item with that name is checked. If no entry
                                ' matches, nothing is applied, but the name is still saved below.
                                myPalette.Import(System.Text.Encoding.Default.GetBytes(Split(element2, ":::@:::", -1, CompareMethod.Text)(1)))
                                KryptonManagerMain.GlobalPalette = myPalette

                                For Each element In mnuStyleMore.DropDownItems
                                    If CType(element, ToolStripMenuItem).Text = styleIndex Then
                                        CType(element, ToolStripMenuItem).Checked = True
                                    End If
                                Next
                            End If
                        Next
                    Else
                        ' Without styles.dat, custom names fall back to style "1" by jumping back
                        ' to StartEval.
                        styleIndex = "1"
                        GoTo StartEval
                    End If

            End Select

            ' The style actually applied is stored as MainStyle, so after a fallback "1" is what
            ' gets saved.
            SaveSetting(gInfo.Company & "_" & gInfo.ProductNameShort, "Config", "MainStyle", styleIndex)
        Catch ex As Exception
            If Index = 0 Then
                Index = 1
                styleIndex = "1"
                GoTo StartEval
            Else
                Exit Sub
            End If
        End Try


    End Sub

End Class
