' Builds and saves the state of a window that lists numbered daemon services in up to three
' side-by-side lists and shows logging for a selected one. On load it restores size, window state,
' splitter position and menu choices from the Visual Basic settings store, under a key made from
' the company and short product name. It then calls LoadServices to fill the lists, and on close
' it writes the same values back. Shown starts the update timer only after loading is done, and
' closing stops that timer before saving. When connected to a remote server other than localhost,
' the daemon count and status come from that server, and each row's visibility follows the
' account's authorized daemons.
Option Explicit On

Imports System.ServiceProcess
Imports System.ComponentModel
Imports System.Threading
Imports ComponentOwl

Partial Public Class frmManageServices
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Disabling the timer first keeps ticks from running while values are saved and the form
    ''' closes. The empty Catch swallows any failure, so a write that throws skips the settings
    ''' after it, but closing still proceeds.
    ''' </summary>
    Private Sub frmManageServices_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        Try
            tmrUpdate.Enabled = False

            SaveSetting(gInfo.Company & "_" & gInfo.ProductNameShort, "Config", "ServicesListWidth", Me.Size.Width.ToString)
            SaveSetting(gInfo.Company & "_" & gInfo.ProductNameShort, "Config", "ServicesListHeight", Me.Size.Height.ToString)
            ' The splitter distance is saved only while the second panel is visible, so otherwise
            ' the earlier saved distance is kept.
            If splitMain.Panel2.Visible Then SaveSetting(gInfo.Company & "_" & gInfo.ProductNameShort, "Config", "ServicesSplitter", splitMain.SplitterDistance.ToString)
            ' Flags are stored as the strings "1" or "0", which Load turns back into True or False
            ' with CBool.
            If Me.WindowState = FormWindowState.Maximized Then
                SaveSetting(gInfo.Company & "_" & gInfo.ProductNameShort, "Config", "ServicesListState", "1")
            Else
                SaveSetting(gInfo.Company & "_" & gInfo.ProductNameShort, "Config", "ServicesListState", "0")
            End If
            If mnuHideDisabled.Checked Then
                SaveSetting(gInfo.Company & "_" & gInfo.ProductNameShort, "Config", "ServicesHideDisabled", "1")
            Else
                SaveSetting(gInfo.Company & "_" & gInfo.ProductNameShort, "Config", "ServicesHideDisabled", "0")
            End If
            If Me.tsLogging.Checked Then
                SaveSetting(gInfo.Company & "_" & gInfo.ProductNameShort, "Config", "ServicesLogging", "1")
            Else
                SaveSetting(gInfo.Company & "_" & gInfo.ProductNameShort, "Config", "ServicesLogging", "0")
            End If

        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Saved values go through Integer.Parse and CBool, so a stored value that is not a number
    ''' throws. The empty Catch then skips everything after it, including LoadServices. With nothing
    ''' saved, the size defaults to 750 by 533. The busy cursor set here is reset later by the
    ''' Finally blocks of LoadServices and Shown.
    ''' </summary>
    Private Sub frmManageServices_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            MainCursorBusy()

            Me.Text = "Manage Daemons on " & frmMain.lRemoteServer
            Me.Size = New System.Drawing.Size(Integer.Parse(GetSetting(gInfo.Company & "_" & gInfo.ProductNameShort, "Config", "ServicesListWidth", "750")), Integer.Parse(GetSetting(gInfo.Company & "_" & gInfo.ProductNameShort, "Config", "ServicesListHeight", "533")))
            mnuHideDisabled.Checked = CBool(GetSetting(gInfo.Company & "_" & gInfo.ProductNameShort, "Config", "ServicesHideDisabled", "0"))
            tsLogging.Checked = CBool(GetSetting(gInfo.Company & "_" & gInfo.ProductNameShort, "Config", "ServicesLogging", "1"))
            ' Only applies to a remote server other than localhost and a signed-in account not
            ' named ADMIN (compared in upper case). There the description menu item and its
            ' separator follow the account's Administrator flag. In every other case they keep
            ' their designer visibility.
            If gRemoteConnected And frmMain.lRemoteServer <> "localhost" Then
                If Not gActiveAccount Is Nothing Then
                    If gActiveAccount.Username.ToUpper <> "ADMIN" Then
                        mnuServiceChangeDescription.Visible = gActiveAccount.Administrator
                        ToolStripSeparator3.Visible = gActiveAccount.Administrator
                    End If
                End If
            End If

            LoadServices()
            If GetSetting(gInfo.Company & "_" & gInfo.ProductNameShort, "Config", "ServicesListState", "0") = "1" Then
                Me.WindowState = FormWindowState.Maximized
            Else
                Me.CenterToScreen()
            End If

            ' With logging on, the saved distance is restored (default 315). With logging off, the
            ' distance is set to the container's full height, which moves the splitter to the far
            ' end so the second panel gets as little room as the control allows.
            If tsLogging.Checked Then
                splitMain.SplitterDistance = CInt(GetSetting(gInfo.Company & "_" & gInfo.ProductNameShort, "Config", "ServicesSplitter", "315"))
            Else
                splitMain.SplitterDistance = splitMain.Height
            End If

        Catch ex As Exception

        End Try

    End Sub

    ''' <summary>
    ''' Exit Sub inside the Try still runs the Finally. So the message form is hidden, _startup is
    ''' set and the cursor is restored whether or not starting the timer fails.
    ''' </summary>
    Private Sub frmManageServices_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        Try
            frmMessage.lbMessage.Text = "Loading, please wait ..."
            frmMessage.Show()
            frmMessage.Refresh()

            _refresh = True

            ' The timer polls a remote server once per second and the local machine every 500 ms.
            If gRemoteConnected And frmMain.lRemoteServer <> "localhost" Then
                tmrUpdate.Interval = 1000
            Else
                tmrUpdate.Interval = 500
            End If
            Me.cmdClose.Focus()
            tmrUpdate.Enabled = True
            Exit Sub


        Catch ex As Exception

        Finally
            MessageHide(True)

            _startup = True
            MainCursorDefault()
        End Try

    End Sub


    ''' <summary>
    ''' Rebuilds all three lists from scratch: fonts are reset, items are cleared and drawing is
    ''' suspended until the Finally block. The daemon count starts at gInfo.NumDaemons and is
    ''' replaced by the server's count only when a remote server answers. isUpdating stays True for
    ''' the whole rebuild, including the column layout, and is cleared only at the very end.
    ''' </summary>
    Private Sub LoadServices()

        Dim lNumDaemons As Integer = gInfo.NumDaemons
        Dim oList As BetterListView.BetterListViewItem
        Dim objList As BetterListView.BetterListViewItem
        Dim server_status As String = ""

        Try
            MainCursorBusy()

            stLabel.Text = "Initializing....."


            myHeader.Text = "Daemon Logging"
            myHeader.Values.Description = ""

            statusChecksum = "init"
            lastLogFile = ""
            lastLogHash = 0

            isUpdating = True

            list1.Font = New Font(gConfiguration.MainFont, 9.5, FontStyle.Regular, GraphicsUnit.Point)
            list1.FontItems = New Font(gConfiguration.MainFont, 9.5, FontStyle.Regular, GraphicsUnit.Point)

            list2.Font = New Font(gConfiguration.MainFont, 9.5, FontStyle.Regular, GraphicsUnit.Point)
            list2.FontItems = New Font(gConfiguration.MainFont, 9.5, FontStyle.Regular, GraphicsUnit.Point)

            list3.Font = New Font(gConfiguration.MainFont, 9.5, FontStyle.Regular, GraphicsUnit.Point)
            list3.FontItems = New Font(gConfiguration.MainFont, 9.5, FontStyle.Regular, GraphicsUnit.Point)

            list1.Items.Clear()
            list2.Items.Clear()
            list3.Items.Clear()

            list1.BeginUpdate()
            list2.BeginUpdate()
            list3.BeginUpdate()

            ' If the remote server fails RemoteAlive, RemoteDie is called and loading goes on with
            ' gInfo.NumDaemons and an empty status string. If it answers, its servicestatus text
            ' is passed to every GetServiceDescription call, and the log directory is kept in
            ' rDir.
            If gRemoteConnected And frmMain.lRemoteServer <> "localhost" Then
                If RemoteAlive() Then
                    lNumDaemons = frmMain.serverNumDaemons

                    server_status = frmMain.server.Task(frmMain.serverSessionID, "servicestatus", Nothing)
                    rDir = frmMain.server.Task(frmMain.serverSessionID, "logdirectory", Nothing)
                Else
                    RemoteDie()
                End If
            End If

            ' Daemon 1 is added to the first list whatever the count. The tag is the service name
            ' and number, then "::", then the row text. For daemon 7 that is the service name,
            ' "7::Daemon#07 (", the description and ")". PadLeft gives two digits, so 7 becomes
            ' "07" while 12 stays "12".
            oList = New BetterListView.BetterListViewItem
            With oList
                .Tag = gInfo.ServiceName & "1" & "::"
                .UseItemStyleForSubItems = False
                .TextWrapping = BetterListView.BetterListViewTextWrapping.NoWrap
                .FormatText = True
                .SubItems.Add("")
                .SubItems(1).AlignVertical = BetterListView.TextAlignmentVertical.Top
                .SubItems(1).Text = "Daemon#01 (" & GetServiceDescription(gInfo.ServiceName & "1", server_status, 1) & ")"
                .Tag &= .SubItems(1).Text
                .SubItems(1).TextWrapping = BetterListView.BetterListViewTextWrapping.NoWrap

                ' Remote rows are only shown or hidden by authorization. Local rows are filled one
                ' at a time through UpdateServiceContent, with the service name, number and item.
                If gRemoteConnected And frmMain.lRemoteServer <> "localhost" Then
                    oList.Visible = isValidDaemon("1")
                Else
                    UpdateServiceContent(gInfo.ServiceName & "1", 1, oList)
                End If

            End With
            list1.Items.Add(oList)

            ' Daemons come in blocks of ten, one block per list: 2 to 10 go into list1 when the
            ' count exceeds 1, 11 to 20 into list2 when it exceeds 10, and 21 to 30 into list3
            ' when it exceeds 20. Each block is created whole, so a count of 15 still creates
            ' items 11 through 20, and numbers above 30 are never created.
            If lNumDaemons > 1 Then
                For i = 2 To 10
                    objList = New BetterListView.BetterListViewItem
                    With objList
                        .Tag = gInfo.ServiceName & i.ToString & "::"
                        .UseItemStyleForSubItems = False
                        .TextWrapping = BetterListView.BetterListViewTextWrapping.NoWrap
                        .FormatText = True
                        .SubItems.Add("")
                        .SubItems(1).AlignVertical = BetterListView.TextAlignmentVertical.Top
                        .SubItems(1).Text = "Daemon#" & i.ToString.PadLeft(2, "0"c) & " (" & GetServiceDescription(gInfo.ServiceName & i.ToString, server_status, i) & ")"
                        .Tag &= .SubItems(1).Text
                        .SubItems(1).TextWrapping = BetterListView.BetterListViewTextWrapping.NoWrap

                        If gRemoteConnected And frmMain.lRemoteServer <> "localhost" Then
                            objList.Visible = isValidDaemon(i.ToString)
                        Else
                            UpdateServiceContent(gInfo.ServiceName & i.ToString, i, objList)
                        End If
                    End With
                    list1.Items.Add(objList)
                Next
            End If

            If lNumDaemons > 10 Then
                For i = 11 To 20
                    objList = New BetterListView.BetterListViewItem
                    With objList
                        .Tag = gInfo.ServiceName & i.ToString & "::"
                        .UseItemStyleForSubItems = False
                        .TextWrapping = BetterListView.BetterListViewTextWrapping.NoWrap
                        .FormatText = True
                        .SubItems.Add("")
                        .SubItems(1).AlignVertical = BetterListView.TextAlignmentVertical.Top
                        .SubItems(1).Text = "Daemon#" & i.ToString.PadLeft(2, "0"c) & " (" & GetServiceDescription(gInfo.ServiceName & i.ToString, server_status, i) & ")"
                        .Tag &= .SubItems(1).Text
                        .SubItems(1).TextWrapping = BetterListView.BetterListViewTextWrapping.NoWrap

                        If gRemoteConnected And frmMain.lRemoteServer <> "localhost" Then
                            objList.Visible = isValidDaemon(i.ToString)
                        Else
                            UpdateServiceContent(gInfo.ServiceName & i.ToString, i, objList)
                        End If
                    End With
                    list2.Items.Add(objList)
                Next
            End If

            If lNumDaemons > 20 Then
                For i = 21 To 30
                    objList = New BetterListView.BetterListViewItem
                    With objList
                        .Tag = gInfo.ServiceName & i.ToString & "::"
                        .UseItemStyleForSubItems = False
                        .TextWrapping = BetterListView.BetterListViewTextWrapping.NoWrap
                        .FormatText = True
                        .SubItems.Add("")
                        .SubItems(1).AlignVertical = BetterListView.TextAlignmentVertical.Top
                        .SubItems(1).Text = "Daemon#" & i.ToString.PadLeft(2, "0"c) & " (" & GetServiceDescription(gInfo.ServiceName & i.ToString, server_status, i) & ")"
                        .Tag &= .SubItems(1).Text
                        .SubItems(1).TextWrapping = BetterListView.BetterListViewTextWrapping.NoWrap

                        If gRemoteConnected And frmMain.lRemoteServer <> "localhost" Then
                            objList.Visible = isValidDaemon(i.ToString)
                        Else
                            UpdateServiceContent(gInfo.ServiceName & i.ToString, i, objList)
                        End If
                    End With
                    list3.Items.Add(objList)
                Next
            End If

            ' For a remote server, UpdateServiceContent is called once, with an empty name, zero
            ' and Nothing, after every row exists, instead of once per row.
            If gRemoteConnected And frmMain.lRemoteServer <> "localhost" Then
                UpdateServiceContent("", 0, Nothing)
            End If

            Call _Resize()

        Catch ex As Exception
            ' The error message is shown in a box titled LoadServices, and the Finally block still
            ' lays out the columns and resets state.
            MessageBox.Show(ex.Message, "LoadServices", MessageBoxButtons.OK, MessageBoxIcon.Error)


        Finally

            Try
                ' The two flags pick the layout below. Both set shows only list1 at full width.
                ' Only bColumn2 shows list1 and list2 at half each. Only bColumn1 shows list1 and
                ' list3 at half each. Neither shows all three at 33, 33 and 34. A count of exactly
                ' 1 or 10 sets both at once.
                Dim bColumn1 As Boolean = False
                Dim bColumn2 As Boolean = False
                If lNumDaemons = 1 Or lNumDaemons = 10 Then
                    bColumn1 = True
                    bColumn2 = True
                ElseIf lNumDaemons = 20 Then
                    bColumn2 = True
                End If
                ' This flag is cleared here only when the count is exactly 30 and list3 has a
                ' visible item. While it stays set, bColumn2 is forced on.
                Dim bColumn3Disabled As Boolean = True
                If lNumDaemons = 30 Then
                    For Each iList In list3.Items
                        If iList.Visible Then
                            bColumn3Disabled = False
                            Exit For
                        End If
                    Next
                End If
                If bColumn3Disabled Then
                    bColumn2 = True
                End If
                ' The same flag is reused for list2: any visible list2 item with a count of 20 or
                ' more clears it, and if it is still set, bColumn1 is forced on. Traces: 20 with a
                ' visible list2 item gives list1 and list2. 30 with visible items in both lists
                ' gives three columns. 30 with none in list3 but some in list2 gives two. 30 with
                ' none in list2 but some in list3 still gives three. A count of 15 gives one
                ' column.
                If lNumDaemons >= 20 Then
                    For Each iList In list2.Items
                        If iList.Visible Then
                            bColumn3Disabled = False
                            Exit For
                        End If
                    Next
                End If

                If bColumn3Disabled Then
                    bColumn1 = True
                End If

                If bColumn1 And bColumn2 Then
                    list2.Visible = False
                    list3.Visible = False
                    tblMain.ColumnStyles(0).Width = 100
                    tblMain.ColumnStyles(1).Width = 0
                    tblMain.ColumnStyles(2).Width = 0
                ElseIf bColumn2 Then
                    list2.Visible = True
                    list3.Visible = False
                    tblMain.ColumnStyles(0).Width = 50
                    tblMain.ColumnStyles(1).Width = 50
                    tblMain.ColumnStyles(2).Width = 0
                ElseIf bColumn1 Then
                    list2.Visible = False
                    list3.Visible = True
                    tblMain.ColumnStyles(0).Width = 50
                    tblMain.ColumnStyles(1).Width = 0
                    tblMain.ColumnStyles(2).Width = 50
                Else
                    list2.Visible = True
                    list3.Visible = True
                    tblMain.ColumnStyles(0).Width = 33
                    tblMain.ColumnStyles(1).Width = 33
                    tblMain.ColumnStyles(2).Width = 34
                End If


                ' These EndUpdate calls close the BeginUpdate calls made before the items were
                ' added, and _Resize then refits the column widths to the new table layout.
                list1.EndUpdate()
                list2.EndUpdate()
                list3.EndUpdate()

                Call _Resize()
            Catch ex As Exception

            End Try

            isUpdating = False

            stLabel.Text = ""
            ' The log pane is reset to a prompt asking the user to select a daemon.
            myHTML.Text = "<html><body style='margin:5px;'><p style='font-family:consolas; font-size:10pt; color:#404040;'><b>&nbsp;Select one daemon to show logging ...</b></p></body></html>"
            MainCursorDefault()

        End Try

    End Sub


    ''' <summary>
    ''' Returns True when no account is signed in or the user name is ADMIN in any letter case.
    ''' Otherwise the number must appear in AuthorizedDaemons between colons. The leading colon
    ''' added here turns "1:3:12:" into ":1:3:12:", which matches "3" and "12" but not "2". An entry
    ''' matches only when a colon follows it, so the last entry counts only if the list ends with
    ''' one.
    ''' </summary>
    Private Function isValidDaemon(ByVal iDaemon As String) As Boolean
        If Not gActiveAccount Is Nothing Then
            If gActiveAccount.Username.ToUpper = "ADMIN" Then
                Return True
            Else
                Return (":" & gActiveAccount.AuthorizedDaemons).Contains(":" & iDaemon & ":")
            End If
        End If

        Return True
    End Function

    ''' <summary>
    ''' Sets each list's second column to its client width minus the first column's width, so the
    ''' two columns fill the list. For example, a client width of 600 with a first column of 80
    ''' gives 520. _isSizing stops a nested call from resizing again, and the Finally ends updates
    ''' and clears that flag on every path.
    ''' </summary>
    Private Sub _Resize()
        Try
            If Not _isSizing Then
                _isSizing = True

                list1.BeginUpdate()
                list2.BeginUpdate()
                list3.BeginUpdate()

                list1.Columns(1).Width = CInt(Int(CDec(list1.ClientRectangle.Width - list1.Columns(0).Width)))
                list2.Columns(1).Width = CInt(Int(CDec(list2.ClientRectangle.Width - list2.Columns(0).Width)))
                list3.Columns(1).Width = CInt(Int(CDec(list3.ClientRectangle.Width - list3.Columns(0).Width)))
            End If
        Catch ex As Exception

        Finally
            list1.EndUpdate()
            list2.EndUpdate()
            list3.EndUpdate()

            _isSizing = False
        End Try

    End Sub

End Class
