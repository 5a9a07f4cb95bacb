' Builds the command list tree on the main form and releases a remote daemon lock for the daemon
' tab that is selected. RemoteRelease reads the selected daemon tab, matches it against the global
' pools, and sends an "unlockdaemon" task through the server session, or calls RemoteDie when the
' remote side is not alive. InitCommandlist fills the tree from the global triggers, categories
' and plugins once, guarded by gCommandListInit.
Imports WComm

Partial Module modManagerCommon

    Friend Sub RemoteRelease()
        Try
            If gRemoteConnected Then
                ' Leaves early only when an account is set and it has neither the
                ' SaveConfiguration nor the Administrator right; with no account the loop still
                ' runs, but no task is sent.
                If gActiveAccount IsNot Nothing AndAlso (Not gActiveAccount.SaveConfiguration And Not gActiveAccount.Administrator) Then Exit Sub
                Dim DaemonFind As Boolean
                For Each lPool As clsPool In gPools
                    ' A tab matches a pool when its text starts with the pool name, either plainly
                    ' or after an "R#" prefix; the first match wins.
                    If frmMain.navDaemons.SelectedPage.Text.StartsWith(lPool.varName) Or frmMain.navDaemons.SelectedPage.Text.StartsWith("R#" & lPool.varName) Then
                        DaemonFind = True
                        If RemoteAlive() Then
                            If gActiveAccount IsNot Nothing AndAlso (gActiveAccount.SaveConfiguration Or gActiveAccount.Administrator) Then
                                frmMain.server.Task(frmMain.serverSessionID, "unlockdaemon", {lPool.varName})
                            End If
                        Else
                            RemoteDie()
                        End If
                        Exit For
                    End If
                Next
                If Not DaemonFind AndAlso frmMain.navDaemons.SelectedPage.Text <> "Other" Then
                    ' With no pool match, the last two characters of the tab text are read as the
                    ' daemon number, so a tab ending in "07" sends "7" after the parse and
                    ' ToString.
                    Dim pDaemonID = Integer.Parse(Right(frmMain.navDaemons.SelectedPage.Text, 2)).ToString
                    If RemoteAlive() Then
                        If (gActiveAccount IsNot Nothing) AndAlso (gActiveAccount.SaveConfiguration Or gActiveAccount.Administrator) Then
                            frmMain.server.Task(frmMain.serverSessionID, "unlockdaemon", {pDaemonID})
                        End If
                    Else
                        RemoteDie()
                    End If
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, "RemoteRelease", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub

    ''' <summary>
    ''' Compares each category name exactly, case and spaces included, and returns on the first
    ''' match.
    ''' </summary>
    Private Function catExists(ByVal Cat As String) As Boolean
        For Each cCat As clsCategory In gCategories
            If cCat.CategoryName = Cat Then Return True
        Next
        Return False
    End Function

    Friend gActiveAccount As clsUserRights

    Friend Sub InitCommandlist()
        Dim oNode As TreeNode
        ' The flag is set only after the tree is fully built, so a failed build is tried again on
        ' the next call.
        If gCommandListInit Then
            Exit Sub
        End If
        Try
            With frmMain.tvCommandList
                .HideSelection = False
                .Nodes.Clear()
                .ImageList = frmMain.ilSmall
                Dim tNode = .Nodes.Add("r", "", 0)
                Dim cNode = tNode.Nodes.Add("CAT_TRIGGERS", "Triggers", "triggers")
                'alles bij de triggers
                For Each trig As clsTrigger In gTriggers
                    ' And binds tighter than Or, so a trigger is shown when hiding is off, or when
                    ' it is registered.
                    If Not gConfiguration.HideUnregisteredPlugins Or gConfiguration.HideUnregisteredPlugins And trig.Registered Then

                        oNode = cNode.Nodes.Add(trig.Name, trig.Name, "trigger_" & trig.Name, "trigger_" & trig.Name)
                        oNode.Tag = ""
                        ' Items are drawn red only when they are unregistered and the service
                        ' executable sits in the startup folder.
                        If Not trig.Registered And FileExists(Application.StartupPath & "\" & gInfo.ServiceName & ".exe") Then
                            oNode.ForeColor = Color.Red
                        End If
                    End If
                Next
                'alle categorieën met hun commands
                For Each Cat As clsCategory In gCategories
                    cNode = tNode.Nodes.Add("CAT_" & Cat.CategoryName, Cat.CategoryName, "cat_" & Cat.CategoryName, "cat_" & Cat.CategoryName)
                    For Each pl As clsPlugin In gPlugins
                        ' A plugin can name several comma-separated categories and gets one node
                        ' under each; empty entries are skipped, and entries are not trimmed, so "
                        ' Tools" does not match "Tools".
                        For Each Ctg As String In pl.Category.Split(","c)
                            If Not Ctg = "" Then
                                If Ctg = Cat.CategoryName Then
                                    If Not gConfiguration.HideUnregisteredPlugins Or gConfiguration.HideUnregisteredPlugins And pl.Registered Then
                                        ' The key joins command and category, keeping keys
                                        ' distinct when one command appears in several categories.
                                        oNode = cNode.Nodes.Add(pl.Command & "_" & Ctg, pl.Command, pl.Command, pl.Command)
                                        ' The tag wraps the lowercase command and the metadata in
                                        ' colons, for example ":ping:net:" for command "Ping" with
                                        ' metadata "net".
                                        oNode.Tag = ":" & pl.Command.ToLower & ":" & pl.MetaData & ":"
                                        If Not pl.Registered And FileExists(Application.StartupPath & "\" & gInfo.ServiceName & ".exe") Then
                                            oNode.ForeColor = Color.Red
                                        End If
                                    End If
                                End If
                            End If
                        Next
                    Next
                Next
                .Nodes(0).Expand()
            End With
            gCommandListInit = True
        Catch ex As Exception
            MessageBox.Show(ex.Message, "InitCommandlist", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

End Module
