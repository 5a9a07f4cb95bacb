' Lets the user view, add, edit, rename, remove and test database presets across three tabs: local
' databases, shared databases, and four fixed system entries (INTERNAL, PAIRING, LOGGING, WEB). On
' load every global preset is copied into the working collection tmpList. All edits go to those
' copies, and RefreshList rebuilds the three lists from them. On OK, SaveSettings replaces
' gDatabasePresets and gPresetList from tmpList and notifies gDocument according to the two change
' flags. Renaming is the exception: it rewrites workflows and other ini files at once and commits
' immediately. Accounts that are neither named ADMIN nor flagged Administrator get fewer actions;
' some of these limits apply only to remote sessions on a server other than localhost, and each
' handler applies its own checks.
Imports System.Text
Imports System.Text.RegularExpressions
Imports System.IO
Imports ComponentFactory.Krypton.Toolkit
Imports ComponentOwl
Imports TalleTro.modCommonAll
Imports TalleTro.modManagerCommon
Imports TalleTro.modDatabaseObjects

Public Class frmManageDatabases
    ''' <summary>
    ''' One entry per preset found at load, used by the cleanup scan. isUsed starts False, and only
    ''' CheckHandles or the system-name pass set it, always to True and never back.
    ''' </summary>
    Private Class clsHandleList
        ''' <summary>
        ''' Handle name as it was when the form opened.
        ''' </summary>
        Public Name As String = ""
        ''' <summary>
        ''' Decides which of the two cleanup passes may mark this handle as used.
        ''' </summary>
        Public isShared As Boolean = False
        Public isUsed As Boolean = False
    End Class

    Private Enum dbType
        isDatabase = 0
        isShared
        isInternal
    End Enum

    ''' <summary>
    ''' Set when a local preset or LOGGING/WEB changes; on OK it makes SaveSettings call
    ''' gDocument.Changed.
    ''' </summary>
    Dim lChanged As Boolean = False
    ''' <summary>
    ''' Set when a shared preset or INTERNAL/PAIRING changes; on OK it makes SaveSettings call
    ''' gDocument.SharedChanged.
    ''' </summary>
    Dim lSharedChanged As Boolean = False
    ''' <summary>
    ''' Working copies of all presets, system ones included, keyed by dbName in a 1-based
    ''' Collection. Every list row's Tag holds the dbName used to find its preset here.
    ''' </summary>
    Private tmpList As New Collection
    ''' <summary>
    ''' Built once in Load, so presets added later in this session are never offered for removal by
    ''' the cleanup.
    ''' </summary>
    Private handleList As New Collection
    Dim lSelectedItem As Object
    ''' <summary>
    ''' Shared re-entry guard for all three resize routines. Setting a column width raises the
    ''' width-changing and width-changed events, and those events call back into the same routine.
    ''' </summary>
    Dim _isSizing As Boolean = False

    ''' <summary>
    ''' Makes column 0 fill whatever width column 1 and the vertical scroll bar leave. For example,
    ''' a client width of 800, column 1 at 120 and a 17-pixel scroll bar give column 0 a width of
    ''' 663. An exception only resets the guard, so a failed resize leaves the widths as they were.
    ''' </summary>
    Private Sub _ResizeDatabases()
        Try
            If Not _isSizing Then
                _isSizing = True
                listDatabases.Columns.Item(0).Width = CInt(Math.Truncate(listDatabases.ClientRectangle.Width - listDatabases.Columns.Item(1).Width - listDatabases.VScrollBarWidth))
                _isSizing = False
            End If
        Catch ex As Exception
            _isSizing = False
        End Try
    End Sub

    ''' <summary>
    ''' Same fill rule as _ResizeDatabases, applied to the shared list.
    ''' </summary>
    Private Sub _ResizeShared()
        Try
            If Not _isSizing Then
                _isSizing = True
                listShared.Columns.Item(0).Width = CInt(Math.Truncate(listShared.ClientRectangle.Width - listShared.Columns.Item(1).Width - listShared.VScrollBarWidth))
                _isSizing = False
            End If
        Catch ex As Exception
            _isSizing = False
        End Try
    End Sub

    ''' <summary>
    ''' Same fill rule, applied to the system list.
    ''' </summary>
    Private Sub _ResizeInternal()
        Try
            If Not _isSizing Then
                _isSizing = True
                listSystem.Columns.Item(0).Width = CInt(Math.Truncate(listSystem.ClientRectangle.Width - listSystem.Columns.Item(1).Width - listSystem.VScrollBarWidth))
                _isSizing = False
            End If
        Catch ex As Exception
            _isSizing = False
        End Try
    End Sub

    ''' <summary>
    ''' Restores saved sizes, styles the three lists, builds the working copies and applies the
    ''' permission limits, all before the form is shown.
    ''' </summary>
    Private Sub frmManageDatabases_Load(sender As Object, e As System.EventArgs) Handles Me.Load
        ' Widths are stored as strings under the Company_ProductNameShort key, with a separate
        ' pair of keys per tab; the defaults 415 and 120 apply on first run. A stored value that
        ' is not an integer makes Integer.Parse throw.
        listDatabases.Columns.Item(0).Width = Integer.Parse(GetSetting(gInfo.Company & "_" & gInfo.ProductNameShort, "Config", "DatabasesListCol1widthDB", "415"))
        listDatabases.Columns.Item(1).Width = Integer.Parse(GetSetting(gInfo.Company & "_" & gInfo.ProductNameShort, "Config", "DatabasesListCol2widthDB", "120"))

        listShared.Columns.Item(0).Width = Integer.Parse(GetSetting(gInfo.Company & "_" & gInfo.ProductNameShort, "Config", "DatabasesListCol1widthSHARED", "415"))
        listShared.Columns.Item(1).Width = Integer.Parse(GetSetting(gInfo.Company & "_" & gInfo.ProductNameShort, "Config", "DatabasesListCol2widthSHARED", "120"))

        listSystem.Columns.Item(0).Width = Integer.Parse(GetSetting(gInfo.Company & "_" & gInfo.ProductNameShort, "Config", "DatabasesListCol1width", "415"))
        listSystem.Columns.Item(1).Width = Integer.Parse(GetSetting(gInfo.Company & "_" & gInfo.ProductNameShort, "Config", "DatabasesListCol2width", "120"))

        Width = Integer.Parse(GetSetting(gInfo.Company & "_" & gInfo.ProductNameShort, "Config", "DatabasesListWidth", "800"))
        Height = Integer.Parse(GetSetting(gInfo.Company & "_" & gInfo.ProductNameShort, "Config", "DatabasesListHeight", "800"))

        ' The form is centred on screen whatever its saved size; only width and height are
        ' restored, not position.
        StartPosition = FormStartPosition.CenterScreen
        Me.Text = "Manage Databases on " & frmMain.lRemoteServer

        With listDatabases
            .BorderStyle = BorderStyle.None
            .ShowGroups = False
            .ShowDefaultGroupHeader = False
            .ShowEmptyGroups = False
            ' The list font and the item font both use the configured main font at 9 points.
            .Font = New Font(gConfiguration.MainFont, 9, FontStyle.Regular, GraphicsUnit.Point)
            .FontItems = New Font(gConfiguration.MainFont, 9, FontStyle.Regular, GraphicsUnit.Point)
        End With

        With listShared
            .BorderStyle = BorderStyle.None
            .ShowGroups = False
            .ShowDefaultGroupHeader = False
            .ShowEmptyGroups = False
            .Font = New Font(gConfiguration.MainFont, 9, FontStyle.Regular, GraphicsUnit.Point)
            .FontItems = New Font(gConfiguration.MainFont, 9, FontStyle.Regular, GraphicsUnit.Point)
        End With

        With listSystem
            .BorderStyle = BorderStyle.None
            .ShowGroups = False
            .ShowDefaultGroupHeader = False
            .ShowEmptyGroups = False
            .Font = New Font(gConfiguration.MainFont, 9, FontStyle.Regular, GraphicsUnit.Point)
            .FontItems = New Font(gConfiguration.MainFont, 9, FontStyle.Regular, GraphicsUnit.Point)
        End With

        ' New collections on each load, so nothing from an earlier opening of the form carries
        ' over.
        tmpList = New Collection
        handleList = New Collection

        ' A copy of every preset is put into tmpList, so that Cancel leaves gDatabasePresets as it
        ' was, and every preset is also recorded in handleList for the cleanup scan.
        For Each lPreset As clsDBpreset In gDatabasePresets
            Dim lCopy As New clsDBpreset
            ' Copies the value of each public field of the global preset onto a new object, so
            ' edits to the copy do not reach gDatabasePresets until SaveSettings. Field values of
            ' reference type end up shared between the two objects rather than duplicated.
            For Each lField As Reflection.FieldInfo In GetType(clsDBpreset).GetFields()
                lField.SetValue(lCopy, lField.GetValue(lPreset))
            Next
            ' Keyed by dbName. VB Collection keys compare without regard to case, and a second
            ' preset with the same name would make Add throw.
            tmpList.Add(lCopy, lPreset.dbName)
            ' Records the name and shared flag as they are at load; later renames or shared
            ' changes made in this form do not update these entries.
            Dim lTemp As New clsHandleList
            lTemp.Name = lPreset.dbName
            lTemp.isShared = lPreset.isShared
            handleList.Add(lTemp)
        Next

        ' The lists are filled only after tmpList is complete, since RefreshList reads nothing
        ' else.
        RefreshList()

        ' Only remote sessions to a server other than localhost are limited here. An account
        ' neither named ADMIN nor flagged Administrator loses cleanup, copy-LOGGING and clear-all.
        If gRemoteConnected And frmMain.lRemoteServer <> "localhost" Then
            If Not (gActiveAccount Is Nothing) Then
                If gActiveAccount.Username.ToUpper <> "ADMIN" And gActiveAccount.Administrator = False Then
                    tsCleanDatabases.Enabled = False
                    cmdLOGGINGsaveAll.Visible = False
                    cmdClear.Visible = False
                End If
            End If
        End If

        _ResizeInternal()
    End Sub

    ''' <summary>
    ''' Saves the current column and form sizes under the same keys Load reads, whichever button
    ''' closed the form.
    ''' </summary>
    Private Sub frmManageDatabases_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        SaveSetting(gInfo.Company & "_" & gInfo.ProductNameShort, "Config", "DatabasesListCol1widthDB", listDatabases.Columns.Item(0).Width.ToString)
        SaveSetting(gInfo.Company & "_" & gInfo.ProductNameShort, "Config", "DatabasesListCol2widthDB", listDatabases.Columns.Item(1).Width.ToString)

        SaveSetting(gInfo.Company & "_" & gInfo.ProductNameShort, "Config", "DatabasesListCol1widthSHARED", listShared.Columns.Item(0).Width.ToString)
        SaveSetting(gInfo.Company & "_" & gInfo.ProductNameShort, "Config", "DatabasesListCol2widthSHARED", listShared.Columns.Item(1).Width.ToString)

        SaveSetting(gInfo.Company & "_" & gInfo.ProductNameShort, "Config", "DatabasesListCol1width", listSystem.Columns.Item(0).Width.ToString)
        SaveSetting(gInfo.Company & "_" & gInfo.ProductNameShort, "Config", "DatabasesListCol2width", listSystem.Columns.Item(1).Width.ToString)

        SaveSetting(gInfo.Company & "_" & gInfo.ProductNameShort, "Config", "DatabasesListWidth", Size.Width.ToString)
        SaveSetting(gInfo.Company & "_" & gInfo.ProductNameShort, "Config", "DatabasesListHeight", Size.Height.ToString)
    End Sub

    ''' <summary>
    ''' A remote account without the ADMIN name, the Administrator flag or ManageDatabases closes
    ''' without saving, so its edits in tmpList are dropped exactly as with Cancel.
    ''' </summary>
    Private Sub cmdOk_Click(sender As Object, e As EventArgs) Handles cmdOk.Click
        If gRemoteConnected And frmMain.lRemoteServer <> "localhost" Then
            If Not (gActiveAccount Is Nothing) Then
                If gActiveAccount.Username.ToUpper <> "ADMIN" And gActiveAccount.Administrator = False And gActiveAccount.ManageDatabases = False Then
                    Close()
                    Exit Sub
                End If
            End If
        End If

        ' Commits before closing; closing alone, as Cancel does, leaves the globals untouched.
        SaveSettings()
        Close()
    End Sub

    ''' <summary>
    ''' Replaces both global collections with new ones built from tmpList, so the preset objects
    ''' edited in this form become the global ones. System entries get a fixed shared flag whatever
    ''' the dialog set: INTERNAL and PAIRING are shared, LOGGING and WEB are local. The document is
    ''' notified only for the kinds of change recorded in the flags. An error is shown in a message
    ''' box rather than raised.
    ''' </summary>
    Private Sub SaveSettings()
        Try
            gDatabasePresets = New Collection
            gPresetList = New Collection

            For Each lTempDatabase As clsDBpreset In tmpList
                Select Case lTempDatabase.dbName
                    Case "INTERNAL", "PAIRING"
                        lTempDatabase.isShared = True
                    Case "LOGGING", "WEB"
                        lTempDatabase.isShared = False
                End Select

                ' Keys follow the current dbName, so a preset renamed in this session is stored
                ' under its new name here.
                gDatabasePresets.Add(lTempDatabase, lTempDatabase.dbName)
                ' gPresetList holds just the names, each keyed by itself.
                gPresetList.Add(lTempDatabase.dbName, lTempDatabase.dbName)
            Next

            If lChanged Then
                gDocument.Changed()
            End If

            If lSharedChanged Then
                gDocument.SharedChanged()
            End If

        Catch ex As Exception
            MessageBox.Show("ERROR in SaveSettings: " & vbCrLf & vbCrLf & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Closes without SaveSettings. gDatabasePresets still holds the objects from before the form
    ''' opened, because tmpList held only copies. After a rename, UpdateInifiles has already
    ''' committed and disabled this button.
    ''' </summary>
    Private Sub cmdCancel_Click(sender As Object, e As EventArgs) Handles cmdCancel.Click
        Close()
    End Sub

    ''' <summary>
    ''' Clears and rebuilds all three lists from tmpList in three passes. System names go to the
    ''' system list whatever their shared flag; other presets go to the shared or local list
    ''' according to isShared. When NameSelect matches a non-system preset, that row is selected and
    ''' scrolled into view; the system list never gets a selection here. Redraw is suspended for the
    ''' rebuild and resumed in Finally, so an error still leaves the lists drawing.
    ''' </summary>
    Private Sub RefreshList(Optional ByVal NameSelect As String = "")
        listDatabases.BeginUpdate()
        listShared.BeginUpdate()
        listSystem.BeginUpdate()

        Try
            Dim lItemSelected As BetterListView.BetterListViewItem
            lItemSelected = Nothing

            Dim lItem As BetterListView.BetterListViewItem
            listDatabases.Items.Clear()
            listShared.Items.Clear()
            listSystem.Items.Clear()

            For Each lTempDatabase As clsDBpreset In tmpList
                Select Case lTempDatabase.dbName
                    Case "WEB"
                        ' The WEB description is reset on each refresh. Any description typed for
                        ' it is therefore replaced in the working copy, and that replacement is
                        ' what gets saved.
                        lTempDatabase.dbDescription = "WEB & Tracking Database"
                End Select

                If lTempDatabase.dbName = "INTERNAL" Or lTempDatabase.dbName = "PAIRING" Or lTempDatabase.dbName = "LOGGING" Or lTempDatabase.dbName = "WEB" Then
                    '*** System
                    lItem = New BetterListView.BetterListViewItem
                    ' CreateContent writes SubItems(1), so the empty sub-item has to exist before
                    ' the call.
                    lItem.SubItems.Add("")

                    CreateContent(lItem, lTempDatabase)

                    listSystem.Items.Add(lItem)
                End If
            Next

            For Each lTempDatabase As clsDBpreset In tmpList
                ' Non-system presets with isShared False make up the Databases tab.
                If lTempDatabase.dbName <> "INTERNAL" And lTempDatabase.dbName <> "PAIRING" And lTempDatabase.dbName <> "LOGGING" And lTempDatabase.dbName <> "WEB" Then
                    If lTempDatabase.isShared = False Then
                        '*** Custom Databases
                        lItem = New BetterListView.BetterListViewItem
                        lItem.SubItems.Add("") 'subitems in listview are built in

                        CreateContent(lItem, lTempDatabase)

                        listDatabases.Items.Add(lItem)

                        ' NameSelect is matched exactly, including case; it is the name just
                        ' written back by ShowProperties.
                        If NameSelect <> "" And NameSelect = lTempDatabase.dbName Then
                            lItemSelected = lItem
                            lItemSelected.Selected = True
                        End If
                    End If
                End If
            Next

            For Each lTempDatabase As clsDBpreset In tmpList
                If lTempDatabase.dbName <> "INTERNAL" And lTempDatabase.dbName <> "PAIRING" And lTempDatabase.dbName <> "LOGGING" And lTempDatabase.dbName <> "WEB" Then
                    ' Shared presets fill the Shared tab. The name check above keeps system
                    ' entries out of it even though they are flagged shared.
                    If lTempDatabase.isShared = True Then
                        '*** Shared Databases
                        lItem = New BetterListView.BetterListViewItem
                        lItem.SubItems.Add("") 'subitems in listview are built in

                        CreateContent(lItem, lTempDatabase)

                        listShared.Items.Add(lItem)


                        If NameSelect <> "" And NameSelect = lTempDatabase.dbName Then
                            lItemSelected = lItem
                            lItemSelected.Selected = True
                        End If
                    End If
                End If
            Next

            ' The selected row is scrolled to only once, after all three lists are filled.
            If Not (lItemSelected Is Nothing) Then
                lItemSelected.EnsureVisible()
            End If

            ' Sorting on column 0 orders rows by their text, which begins with dbName.
            listDatabases.Sort(0)
            listShared.Sort(0)
            listSystem.Sort(0)
        Catch ex As Exception
            MessageBox.Show("ERROR in RefreshList: " & vbCrLf & vbCrLf & ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            listDatabases.EndUpdate()
            listShared.EndUpdate()
            listSystem.EndUpdate()
        End Try
    End Sub

    ''' <summary>
    ''' Fills one list row from a preset. The background marks the kind: light blue for shared,
    ''' light gray for local, and light green for the four system names, which is applied afterwards
    ''' and overrides the other two. Column 1 shows a short driver label on khaki; a driver value
    ''' with no case below leaves it empty. Tag receives dbName, which every other handler uses to
    ''' find the preset in tmpList.
    ''' </summary>
    Private Sub CreateContent(ByRef lItem As BetterListView.BetterListViewItem, ByVal lDatabase As clsDBpreset)
        Dim tmpdata As String
        Dim tmpTranslate As String = ""

        Try
            ' Without this, the sub-item colours set below would be replaced by the item's own
            ' style.
            lItem.UseItemStyleForSubItems = False
            lItem.ForeColor = Color.Black
            If lDatabase.isShared Then
                lItem.BackColor = Color.LightBlue
            Else
                lItem.BackColor = Color.LightGray
            End If

            ' With FormatText and word wrapping on, the line break shows the description under the
            ' name inside one cell.
            lItem.Text = lDatabase.dbName & vbCrLf & lDatabase.dbDescription
            lItem.TextWrapping = ComponentOwl.BetterListView.BetterListViewTextWrapping.WrapWord
            lItem.FormatText = True
            lItem.ImageKey = "database"
            lItem.Tag = lDatabase.dbName

            tmpdata = ""
            tmpTranslate = ""

            ' These labels are for display only; the LOGGING and WEB copy routines write their own
            ' upper-case keywords.
            Select Case lDatabase.dbDriver
                Case DatabaseDriver.dbNotConfigured
                    tmpTranslate = "{unconfigured}"
                Case DatabaseDriver.dbOdbc
                    tmpTranslate = "ODBC"
                Case DatabaseDriver.dbSQLserver
                    tmpTranslate = "SQLserver"
                Case DatabaseDriver.dbOracleOLEDB
                    tmpTranslate = "Oracle"
                Case DatabaseDriver.dbOracle
                    tmpTranslate = "OracleODP"
                Case DatabaseDriver.dbOracleMS
                    tmpTranslate = "MS-Oracle"
                Case DatabaseDriver.dbMYSQL
                    tmpTranslate = "MySQL"
                Case DatabaseDriver.dbOLEDB
                    tmpTranslate = "OLEDB"
                Case DatabaseDriver.dbText
                    tmpTranslate = "Text"
                Case DatabaseDriver.dbXML
                    tmpTranslate = "XML"
            End Select

            tmpdata = tmpTranslate

            ' Runs after the shared/local colouring, so system rows end up green whatever their
            ' shared flag.
            Select Case lDatabase.dbName
                Case "INTERNAL"
                    lItem.ImageKey = "internal"
                    lItem.BackColor = Color.LightGreen
                Case "PAIRING"
                    lItem.ImageKey = "pairing"
                    lItem.BackColor = Color.LightGreen
                Case "LOGGING"
                    lItem.ImageKey = "logging"
                    lItem.BackColor = Color.LightGreen
                Case "WEB"
                    lItem.ImageKey = "web"
                    lItem.BackColor = Color.LightGreen
            End Select

            ' Column 1 needs its own colours because item style is switched off for sub-items.
            lItem.SubItems(1).Text = tmpdata
            lItem.SubItems(1).ForeColor = Color.Black
            lItem.SubItems(1).BackColor = Color.Khaki
            lItem.SubItems(1).IsBold = True
            lItem.SubItems(1).AlignHorizontal = ComponentOwl.BetterListView.TextAlignmentHorizontal.Center

        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error in CreateContent", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub

    ''' <summary>
    ''' Asks for a name, prefilled according to the tab: the instance name plus "_" on the Databases
    ''' tab, "shared_" on the Shared tab. The name must pass validation and a case-insensitive
    ''' duplicate check against tmpList. A new preset with defaults is then opened in the properties
    ''' dialog. Only if that dialog returns OK is the preset added to tmpList and to the matching
    ''' list. Any error is shown as a warning.
    ''' </summary>
    Private Sub cmdAdd_Click(sender As Object, e As EventArgs) Handles cmdAdd.Click
        Try
            Dim lResponse As String = ""

            Using lFrm As New frmPresetDatabaseAdd
                lFrm.txtName.Text = ""

                ' The prefix is chosen by the tab caption, the same captions the other handlers in
                ' this form match on.
                Select Case navDatabases.SelectedPage.Text
                    Case "Databases"
                        lFrm.txtName.Text = dInstance & "_"
                    Case "Shared"
                        lFrm.txtName.Text = "shared_"
                End Select

                If lFrm.ShowDialog() = DialogResult.OK Then
                    lResponse = lFrm.txtName.Text
                End If

                ' An empty name, from a cancelled dialog or a cleared box, ends here without any
                ' message from this method.
                If lResponse <> "" Then
                    ' isValidPresetName decides which names are acceptable; a rejected name goes
                    ' no further.
                    If isValidPresetName(lResponse) Then
                        ' Names are compared in upper case, so "Inst_A" blocks "INST_A". This
                        ' matches the case-insensitive keys of tmpList.
                        For Each lTempDatabase As clsDBpreset In tmpList
                            If lResponse.ToUpper = lTempDatabase.dbName.ToUpper Then
                                MessageBox.Show("Database [" & lResponse & "] already exists!", "Attention", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                                Exit Sub
                            End If
                        Next

                        ' Defaults for a new preset: 300-second query timeout, 30-second
                        ' connection timeout, no driver yet, no persisted security info, and logon
                        ' identity on.
                        Dim lDatabase As New clsDBpreset
                        lDatabase.dbName = lResponse
                        lDatabase.dbQueryTimeout = 300
                        lDatabase.dbConnectionTimeout = 30
                        lDatabase.dbDriver = DatabaseDriver.dbNotConfigured
                        lDatabase.dbPersistSecurityInfo = False
                        lDatabase.dbUseLogonIdentity = True

                        ' The flag is raised before the properties dialog opens, so it stays set
                        ' even when that dialog is cancelled and the preset is never added.
                        Select Case navDatabases.SelectedPage.Text
                            Case "Databases"
                                lDatabase.isShared = False
                                lChanged = True
                            Case "Shared"
                                lDatabase.isShared = True
                                lSharedChanged = True
                        End Select

                        ' Every control starts enabled and is restricted below only for remote
                        ' sessions to a server other than localhost.
                        Using lFrmDBproperties As New frmDatabaseProperties
                            lFrmDBproperties.cmdOk.Enabled = True
                            lFrmDBproperties.chkShared.Visible = True
                            lFrmDBproperties.cmdSchemaProperties.Enabled = True

                            ' On the Databases tab, a remote account neither named ADMIN nor
                            ' flagged Administrator keeps OK only if it has ManageDatabases. On
                            ' the Shared tab such an account cannot confirm at all and cannot see
                            ' the shared box.
                            Select Case navDatabases.SelectedPage.Text
                                Case "Databases"
                                    If gRemoteConnected And frmMain.lRemoteServer <> "localhost" Then
                                        If Not (gActiveAccount Is Nothing) Then
                                            If gActiveAccount.Username.ToUpper <> "ADMIN" And gActiveAccount.Administrator = False Then
                                                lFrmDBproperties.chkShared.Visible = False
                                                If gActiveAccount.Administrator = False And gActiveAccount.ManageDatabases = False Then
                                                    lFrmDBproperties.cmdOk.Enabled = False
                                                    lFrmDBproperties.cmdRecreateTracking.Visible = False
                                                    lFrmDBproperties.cmdSchemaProperties.Enabled = False
                                                End If
                                            End If
                                        End If
                                    End If

                                Case Else
                                    If gRemoteConnected And frmMain.lRemoteServer <> "localhost" Then
                                        If Not (gActiveAccount Is Nothing) Then
                                            If gActiveAccount.Username.ToUpper <> "ADMIN" And gActiveAccount.Administrator = False Then
                                                lFrmDBproperties.chkShared.Visible = False
                                                lFrmDBproperties.cmdOk.Enabled = False
                                                lFrmDBproperties.cmdRecreateTracking.Visible = False
                                                lFrmDBproperties.cmdSchemaProperties.Enabled = False
                                            End If
                                        End If
                                    End If
                            End Select

                            ' The dialog edits this object. After OK, the preset stored is the one
                            ' the dialog exposes in lDatabase.
                            lFrmDBproperties.lDatabase = lDatabase

                            If lFrmDBproperties.ShowDialog() = DialogResult.OK Then
                                ' Keyed by the name returned from the dialog; a name already in
                                ' tmpList would make Add throw into the Catch below.
                                tmpList.Add(lFrmDBproperties.lDatabase, lFrmDBproperties.lDatabase.dbName)

                                Dim lItem As New BetterListView.BetterListViewItem
                                lItem.SubItems.Add("")
                                CreateContent(lItem, lFrmDBproperties.lDatabase)

                                ' The row goes straight into the list that matches the preset's
                                ' shared flag, without a full RefreshList, and that list's tab is
                                ' brought to the front.
                                If lDatabase.isShared = True Then
                                    lSharedChanged = True
                                    listShared.Items.Add(lItem)
                                    listShared.SelectedItems.Clear()
                                    listShared.SelectedItems.Add(lItem)
                                    lItem.EnsureVisible()
                                    listShared.Focus()
                                    navDatabases.SelectedPage = pageShared

                                Else
                                    lChanged = True
                                    listDatabases.Items.Add(lItem)
                                    listDatabases.SelectedItems.Clear()
                                    listDatabases.SelectedItems.Add(lItem)
                                    lItem.EnsureVisible()
                                    listDatabases.Focus()
                                    navDatabases.SelectedPage = pageDatabases
                                End If
                            End If
                        End Using
                    End If
                End If
            End Using

        Catch ex As Exception
            MessageBox.Show(ex.Message, "Add Database", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End Try
    End Sub

    Private Sub cmProperties_Click(sender As Object, e As EventArgs) Handles cmProperties.Click
        ShowProperties()
    End Sub

    ''' <summary>
    ''' Opens the properties dialog on the selected row of the current tab. On OK, it copies the
    ''' edited values back into the same tmpList object field by field, so the preset keeps its
    ''' place and key in tmpList. The tab decides which controls the account may use. The handle box
    ''' is always locked, so names change only through RenameDatabase. Both change flags are raised
    ''' because the shared flag itself may have changed.
    ''' </summary>
    Private Sub ShowProperties()
        Try

            Dim tmpListView As New BetterListView.BetterListView

            ' The tab captions Databases, Shared and System select the list, matching the captions
            ' used by the other handlers.
            Select Case navDatabases.SelectedPage.Text
                Case "Databases"
                    tmpListView = listDatabases
                Case "Shared"
                    tmpListView = listShared
                Case "System"
                    tmpListView = listSystem
            End Select

            Dim tmpDBpreset As New clsDBpreset

            For Each tmpDBpreset In tmpList
                ' SelectedItems(0) needs at least one selected row; the double-click handlers
                ' check the selection count before calling.
                If tmpDBpreset.dbName = tmpListView.SelectedItems(0).Tag Then
                    Using lFrm As New frmDatabaseProperties
                        ' Full access is the starting point; each tab case below removes what the
                        ' account may not do.
                        lFrm.cmdOk.Enabled = True
                        lFrm.chkShared.Visible = True
                        lFrm.cmdSchemaProperties.Enabled = True

                        Select Case navDatabases.SelectedPage.Text
                            Case "Databases"

                                If gRemoteConnected And frmMain.lRemoteServer <> "localhost" Then
                                    If Not (gActiveAccount Is Nothing) Then
                                        If gActiveAccount.Username.ToUpper <> "ADMIN" And gActiveAccount.Administrator = False Then
                                            lFrm.chkShared.Visible = False
                                            If gActiveAccount.Administrator = False And gActiveAccount.ManageDatabases = False Then
                                                lFrm.cmdOk.Enabled = False
                                                lFrm.cmdRecreateTracking.Visible = False
                                                lFrm.cmdSchemaProperties.Enabled = False
                                            End If
                                        End If
                                    End If
                                End If

                            ' System entries can never be switched between shared and local here.
                            ' On a remote server only an account named ADMIN may confirm changes;
                            ' the Administrator flag alone is not enough on this tab.
                            Case "System"
                                lFrm.chkShared.Visible = False

                                If gRemoteConnected And frmMain.lRemoteServer <> "localhost" Then
                                    If Not (gActiveAccount Is Nothing) Then
                                        If gActiveAccount.Username.ToUpper <> "ADMIN" Then
                                            lFrm.cmdOk.Enabled = False
                                            lFrm.cmdRecreateTracking.Visible = False
                                            lFrm.cmdSchemaProperties.Enabled = False
                                        End If
                                    End If
                                End If
                            ' Shared tab: a remote account neither named ADMIN nor flagged
                            ' Administrator gets a dialog it cannot confirm.
                            Case Else
                                If gRemoteConnected And frmMain.lRemoteServer <> "localhost" Then
                                    If Not (gActiveAccount Is Nothing) Then
                                        If gActiveAccount.Username.ToUpper <> "ADMIN" And gActiveAccount.Administrator = False Then
                                            lFrm.chkShared.Visible = False
                                            lFrm.cmdOk.Enabled = False
                                            lFrm.cmdRecreateTracking.Visible = False
                                            lFrm.cmdSchemaProperties.Enabled = False
                                        End If
                                    End If
                                End If
                        End Select

                        lFrm.lDatabase = tmpDBpreset
                        ' dbName is the key in tmpList and the Tag of every row, so it cannot be
                        ' edited here.
                        lFrm.txtHandle.Enabled = False

                        If lFrm.ShowDialog() = DialogResult.OK Then
                            ' Values are copied onto tmpDBpreset rather than storing
                            ' lFrm.lDatabase, so the object tmpList holds under this key stays the
                            ' one that is edited.
                            tmpDBpreset.isShared = lFrm.lDatabase.isShared
                            tmpDBpreset.dbConnectionTimeout = lFrm.lDatabase.dbConnectionTimeout
                            tmpDBpreset.dbDB = lFrm.lDatabase.dbDB
                            tmpDBpreset.dbDescription = lFrm.lDatabase.dbDescription
                            tmpDBpreset.dbDriver = lFrm.lDatabase.dbDriver
                            tmpDBpreset.dbDSN = lFrm.lDatabase.dbDSN
                            tmpDBpreset.dbMDB = lFrm.lDatabase.dbMDB
                            tmpDBpreset.dbName = lFrm.lDatabase.dbName
                            tmpDBpreset.dbPersistSecurityInfo = lFrm.lDatabase.dbPersistSecurityInfo
                            tmpDBpreset.dbPWD = lFrm.lDatabase.dbPWD
                            tmpDBpreset.dbQueryTimeout = lFrm.lDatabase.dbQueryTimeout
                            tmpDBpreset.dbServer = lFrm.lDatabase.dbServer
                            tmpDBpreset.dbType = lFrm.lDatabase.dbType
                            tmpDBpreset.dbUID = lFrm.lDatabase.dbUID
                            tmpDBpreset.dbUseLogonIdentity = lFrm.lDatabase.dbUseLogonIdentity
                            tmpDBpreset.dbTrustedConnection = lFrm.lDatabase.dbTrustedConnection
                            lChanged = True
                            lSharedChanged = True

                            ' Rebuilding with the name reselects the edited row on whichever tab
                            ' its shared flag now places it.
                            RefreshList(lFrm.lDatabase.dbName)
                        End If
                    End Using

                    ' Each dbName occurs once in tmpList, so the search stops at the first match.
                    Exit For
                End If
            Next

        Catch ex As Exception
            MessageBox.Show(ex.Message, "ERROR", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Both width events refit column 0; the guard in _ResizeDatabases stops the refit from
    ''' triggering itself.
    ''' </summary>
    Private Sub listDatabases_ColumnWidthChanged(sender As Object, eventArgs As ComponentOwl.BetterListView.BetterListViewColumnWidthChangedEventArgs) Handles listDatabases.ColumnWidthChanged
        _ResizeDatabases()
    End Sub

    Private Sub listDatabases_ColumnWidthChanging(sender As Object, eventArgs As ComponentOwl.BetterListView.BetterListViewColumnWidthChangingEventArgs) Handles listDatabases.ColumnWidthChanging
        _ResizeDatabases()
    End Sub

    Private Sub listDatabases_DoubleClick(sender As Object, e As EventArgs) Handles listDatabases.DoubleClick
        If listDatabases.SelectedItems.Count > 0 Then
            ShowProperties()
        End If
    End Sub

    ''' <summary>
    ''' Key handler for the local list; which check applies depends on the active tab. On Shared or
    ''' System, an account neither named ADMIN nor flagged Administrator is blocked. On other tabs,
    ''' ManageDatabases also lets it through. Unlike the checks on load, these apply to local
    ''' sessions too. Blocked keys are marked handled and ignored.
    ''' </summary>
    Private Sub listDatabases_KeyDown(sender As Object, e As KeyEventArgs) Handles listDatabases.KeyDown
        If Not (gActiveAccount Is Nothing) Then
            If navDatabases.SelectedPage Is pageShared Or navDatabases.SelectedPage Is pageInternal Then
                If gActiveAccount.Username.ToUpper <> "ADMIN" And gActiveAccount.Administrator = False Then
                    e.Handled = True
                    Exit Sub
                End If
            Else
                If gActiveAccount.Username.ToUpper <> "ADMIN" And gActiveAccount.Administrator = False And gActiveAccount.ManageDatabases = False Then
                    e.Handled = True
                    Exit Sub
                End If
            End If
        End If

        ' Delete asks for confirmation and removes the selection; F2 starts a rename of the first
        ' selected preset.
        If listDatabases.SelectedItems.Count > 0 Then
            Select Case e.KeyCode
                Case Keys.Delete
                    RemoveSelection(False)
                    e.Handled = True
                Case Keys.F2
                    RenameDatabase()
                    e.Handled = True
            End Select
        End If

    End Sub

    ''' <summary>
    ''' A right-click selects only the row under the pointer, so context-menu commands act on that
    ''' one row. For restricted accounts the menu items keep their previous state. Otherwise rename
    ''' is enabled and the clear entries, which apply only to system entries, are hidden.
    ''' </summary>
    Private Sub listDatabases_MouseDown(sender As Object, e As MouseEventArgs) Handles listDatabases.MouseDown
        If e.Button = MouseButtons.Right Then
            Dim lHitTest As BetterListView.BetterListViewHitTestInfo
            lHitTest = listDatabases.HitTest()
            If Not (lHitTest.ItemSelection Is Nothing) Then
                listDatabases.SelectedItems.Clear()
                lHitTest.ItemSelection.Selected = True

                ' The check comes after the row is selected, so a restricted account still gets
                ' the right-clicked row selected.
                If Not (gActiveAccount Is Nothing) Then
                    If gActiveAccount.Username.ToUpper <> "ADMIN" And gActiveAccount.Administrator = False Then
                        Exit Sub
                    End If
                End If

                cmRename.Enabled = True

                tsClear.Visible = False
                cmClear.Visible = False
            End If
        End If
    End Sub

    Private Sub listDatabases_Resize(sender As Object, e As EventArgs) Handles listDatabases.Resize
        _ResizeDatabases()
    End Sub

    ''' <summary>
    ''' The context menu is enabled whenever a row is selected. Only remove and rename depend on the
    ''' account: the ADMIN name, the Administrator flag or ManageDatabases enables them.
    ''' </summary>
    Private Sub listDatabases_SelectedItemsChanged(sender As Object, eventArgs As ComponentOwl.BetterListView.BetterListViewSelectedItemsChangedEventArgs) Handles listDatabases.SelectedItemsChanged
        If listDatabases.SelectedItems.Count > 0 Then
            Dim lTmp As Boolean = True

            If Not (gActiveAccount Is Nothing) Then
                If gActiveAccount.Username.ToUpper <> "ADMIN" And gActiveAccount.Administrator = False And gActiveAccount.ManageDatabases = False Then
                    lTmp = False
                End If
            End If

            cmdRemove.Enabled = lTmp
            cmRename.Enabled = lTmp
            cmMain.Enabled = True
        Else
            cmdRemove.Enabled = False
            cmMain.Enabled = False
        End If
    End Sub

    Private Sub listShared_ColumnWidthChanged(sender As Object, eventArgs As ComponentOwl.BetterListView.BetterListViewColumnWidthChangedEventArgs) Handles listShared.ColumnWidthChanged
        _ResizeShared()
    End Sub

    Private Sub listShared_ColumnWidthChanging(sender As Object, eventArgs As ComponentOwl.BetterListView.BetterListViewColumnWidthChangingEventArgs) Handles listShared.ColumnWidthChanging
        _ResizeShared()
    End Sub

    Private Sub listShared_DoubleClick(sender As Object, e As EventArgs) Handles listShared.DoubleClick
        If listShared.SelectedItems.Count > 0 Then
            ShowProperties()
        End If
    End Sub

    ''' <summary>
    ''' Shared presets need a stronger right than local ones. ManageDatabases is not enough; only
    ''' the ADMIN name or the Administrator flag allows the keys, and blocked keys are swallowed.
    ''' </summary>
    Private Sub listShared_KeyDown(sender As Object, e As KeyEventArgs) Handles listShared.KeyDown
        If Not (gActiveAccount Is Nothing) Then
            If gActiveAccount.Username.ToUpper <> "ADMIN" And gActiveAccount.Administrator = False Then
                e.Handled = True
                Exit Sub
            End If
        End If

        If listShared.SelectedItems.Count > 0 Then
            Select Case e.KeyCode
                Case Keys.Delete
                    RemoveSelection(False)
                    e.Handled = True
                Case Keys.F2
                    RenameDatabase()
                    e.Handled = True
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Same right-click selection as the local list, with the same account check.
    ''' </summary>
    Private Sub listShared_MouseDown(sender As Object, e As MouseEventArgs) Handles listShared.MouseDown
        If e.Button = MouseButtons.Right Then
            Dim lHitTest As BetterListView.BetterListViewHitTestInfo
            lHitTest = listShared.HitTest()
            If Not (lHitTest.ItemSelection Is Nothing) Then
                listShared.SelectedItems.Clear()
                lHitTest.ItemSelection.Selected = True

                If Not (gActiveAccount Is Nothing) Then
                    If gActiveAccount.Username.ToUpper <> "ADMIN" And gActiveAccount.Administrator = False Then
                        Exit Sub
                    End If
                End If

                cmRename.Enabled = True

                tsClear.Visible = False
                cmClear.Visible = False
            End If
        End If
    End Sub

    Private Sub listShared_Resize(sender As Object, e As EventArgs) Handles listShared.Resize
        _ResizeShared()
    End Sub

    ''' <summary>
    ''' Works as for the local list, except that ManageDatabases does not enable remove or rename
    ''' here.
    ''' </summary>
    Private Sub listShared_SelectedItemsChanged(sender As Object, eventArgs As ComponentOwl.BetterListView.BetterListViewSelectedItemsChangedEventArgs) Handles listShared.SelectedItemsChanged
        If listShared.SelectedItems.Count > 0 Then
            Dim lTmp As Boolean = True

            If Not (gActiveAccount Is Nothing) Then
                If gActiveAccount.Username.ToUpper <> "ADMIN" And gActiveAccount.Administrator = False Then
                    lTmp = False
                End If
            End If

            cmdRemove.Enabled = lTmp
            cmRename.Enabled = lTmp
            cmMain.Enabled = True
        Else
            cmMain.Enabled = False
            cmdRemove.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Same refit routine for the system list, guarded the same way.
    ''' </summary>
    Private Sub listInternal_ColumnWidthChanged(sender As Object, eventArgs As ComponentOwl.BetterListView.BetterListViewColumnWidthChangedEventArgs) Handles listSystem.ColumnWidthChanged
        _ResizeInternal()
    End Sub

    Private Sub listInternal_ColumnWidthChanging(sender As Object, eventArgs As ComponentOwl.BetterListView.BetterListViewColumnWidthChangingEventArgs) Handles listSystem.ColumnWidthChanging
        _ResizeInternal()
    End Sub

    Private Sub listInternal_DoubleClick(sender As Object, e As EventArgs) Handles listSystem.DoubleClick
        If listSystem.SelectedItems.Count > 0 Then
            ShowProperties()
        End If
    End Sub

    ''' <summary>
    ''' Fires for every mouse button, not only the right one, and has no account check. It turns
    ''' rename off and shows the clear entries that the other lists hide.
    ''' </summary>
    Private Sub listInternal_MouseDown(sender As Object, e As MouseEventArgs) Handles listSystem.MouseDown
        cmRename.Enabled = False

        tsClear.Visible = True
        cmClear.Visible = True
    End Sub

    Private Sub listInternal_Resize(sender As Object, e As EventArgs) Handles listSystem.Resize
        _ResizeInternal()
    End Sub

    ''' <summary>
    ''' System entries can be neither removed nor renamed, so both stay off whatever is selected.
    ''' </summary>
    Private Sub listInternal_SelectedItemsChanged(sender As Object, eventArgs As ComponentOwl.BetterListView.BetterListViewSelectedItemsChangedEventArgs) Handles listSystem.SelectedItemsChanged
        If listSystem.SelectedItems.Count > 0 Then
            cmRename.Enabled = False

            cmdRemove.Enabled = False
            cmMain.Enabled = True
        Else
            cmMain.Enabled = False
            cmdRemove.Enabled = False
        End If
    End Sub

    Private Sub cmdRemove_Click(sender As Object, e As EventArgs) Handles cmdRemove.Click
        RemoveSelection(False)
    End Sub

    ''' <summary>
    ''' Removes every selected non-system preset of the current tab from tmpList, after a
    ''' confirmation unless bSilent is True. It then rebuilds the lists and reports how many presets
    ''' went. INTERNAL, PAIRING, LOGGING and WEB are skipped even if selected. Only tmpList changes;
    ''' nothing is written until SaveSettings.
    ''' </summary>
    Private Sub RemoveSelection(Optional ByVal bSilent As Boolean = False)
        Dim tmpListView As New BetterListView.BetterListView

        Select Case navDatabases.SelectedPage.Text
            Case "Databases"
                tmpListView = listDatabases
            Case "Shared"
                tmpListView = listShared
            Case "System"
                tmpListView = listSystem
        End Select

        If tmpListView.SelectedItems.Count = 0 Then Exit Sub

        ' A single row names the preset in the question, while several rows get a general
        ' question. Answering No leaves everything as it was.
        If tmpListView.SelectedItems.Count = 1 Then
            If bSilent = False Then
                If MessageBox.Show("Are you sure you want to remove database [" & tmpListView.SelectedItems(0).Tag & "]?", "Remove Database", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then
                    Exit Sub
                End If
            End If
        ElseIf tmpListView.SelectedItems.Count > 1 Then
            If bSilent = False Then
                If MessageBox.Show("Are you sure you want to remove the selected databases?", "Remove Databases", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.No Then
                    Exit Sub
                End If
            End If
        End If

        ' Counts presets actually taken out of tmpList, which is the number the message reports.
        Dim lRemoved As Integer
        lRemoved = 0

        ' Rows are read before RefreshList runs, since the refresh clears the lists and their
        ' selection.
        For Each lItem As BetterListView.BetterListViewItem In tmpListView.Items
            If lItem.Selected And lItem.Tag <> "INTERNAL" And lItem.Tag <> "PAIRING" And lItem.Tag <> "LOGGING" And lItem.Tag <> "WEB" Then
' Collection.Remove shifts later items down and lowers Count, but the For bound is fixed when the
' loop starts; jumping back to Search restarts the loop with a fresh bound. For example, with 5
' presets, removing index 2 leaves 4, so carrying on up to index 5 would go past the end; the
' restart scans 1 to 4 again.
Search:
                For i As Integer = 1 To tmpList.Count
                    If tmpList(i).dbName = lItem.Tag Then
                        tmpList.Remove(i)

                        lRemoved += 1
                        GoTo Search
                    End If
                Next
            End If
        Next

        ' Rebuilt from tmpList so the removed rows vanish from their tab.
        RefreshList()

        ' The flag follows the current tab, not each preset's own shared flag.
        Select Case navDatabases.SelectedPage.Text
            Case "Databases"
                lChanged = True
            Case "Shared"
                lSharedChanged = True
        End Select

        ' Nothing is selected after the rebuild, so Remove is turned off.
        cmdRemove.Enabled = False

        ' Zero removals, as when only system entries were selected, show no message.
        If lRemoved = 1 Then
            MessageBox.Show("One database has been removed.", "Remove Databases", MessageBoxButtons.OK, MessageBoxIcon.Information)
        ElseIf lRemoved > 1 Then
            MessageBox.Show(lRemoved.ToString & " databases have been removed.", "Remove Databases", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
    End Sub

    ''' <summary>
    ''' After one confirmation, removes every non-system preset from tmpList, local and shared
    ''' alike. The same restart after each removal keeps the indexes valid. Both flags are raised
    ''' because both kinds may have gone.
    ''' </summary>
    Private Sub cmdClear_Click(sender As Object, e As EventArgs) Handles cmdClear.Click
        If MessageBox.Show("Are you sure you want to remove all databases (excluding INTERNAL, LOGGING, PAIRING and WEB)?", "Remove All Databases", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
Search:
            For i As Integer = 1 To tmpList.Count
                If tmpList(i).dbName <> "INTERNAL" And tmpList(i).dbName <> "PAIRING" And tmpList(i).dbName <> "LOGGING" And tmpList(i).dbName <> "WEB" Then
                    tmpList.Remove(i)
                    GoTo Search
                End If
            Next

            cmdRemove.Enabled = False
            lChanged = True
            lSharedChanged = True
            RefreshList()
        End If
    End Sub

    ''' <summary>
    ''' Writes the committed LOGGING preset into the ini file of each daemon, numbered 1 to
    ''' NumDaemons, replacing any LOGGING line already there. Each file is decrypted if needed and
    ''' streamed into one temp file, with the new line placed right after the [DATABASES] header.
    ''' The temp file is encrypted when access control is ticked and then copied over the original.
    ''' Daemon files that do not exist are skipped.
    ''' </summary>
    Private Sub cmdLOGGINGsaveAll_Click(sender As Object, e As EventArgs) Handles cmdLOGGINGsaveAll.Click
        If MessageBox.Show("Are you sure you want to copy LOGGING to all configurations?", "Copy LOGGING", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then

            MainCursorBusy()
            ' One temp file serves all daemons. Each pass rewrites its content from the start, and
            ' Finally deletes it after success or error.
            Dim lTempFile As String = Path.GetTempFileName()

            Try
                Dim lReadFile As String
                Dim lLine As String

                ' Daemon files are numbered from 1; with NumDaemons at zero the loop does not run
                ' and only the final message appears.
                Dim lDaemons As Short = gInfo.NumDaemons

                For i As Short = 1 To lDaemons
                    frmMessage.lbMessage.Text = "Copying to Daemon#" & i.ToString.PadLeft(2, "0") & " ....."
                    frmMessage.Show()

                    ' Local sessions use the Config folder; remote sessions use the folder
                    ' GetConfigRemote returns instead.
                    lReadFile = gInfo.StartupDir & "\" & "Config" & "\" & gInfo.ConfigIni & i.ToString & ".ini"
                    If gRemoteConnected And frmMain.lRemoteServer <> "localhost" Then
                        lReadFile = gInfo.StartupDir & "\" & GetConfigRemote(False) & "\" & gInfo.ConfigIni & i.ToString & ".ini"
                    End If

                    If FileExists(lReadFile) Then
                        ' The file is decrypted first because the reader below expects plain text.
                        If isEncrypted(lReadFile) Then
                            DecryptFile(lReadFile)
                        End If

                        ' The system default encoding is used for both reading and writing.
                        Using sReader As New StreamReader(lReadFile, System.Text.Encoding.Default)
                            Using sWriter As New StreamWriter(lTempFile, False, System.Text.Encoding.Default)
                                While Not sReader.EndOfStream
                                    lLine = sReader.ReadLine()

                                    ' Contains is used rather than equality, so a header line with
                                    ' extra spaces or text still counts as the start of the
                                    ' section.
                                    If lLine.Contains("[DATABASES]") Then
                                        sWriter.WriteLine("[DATABASES]")

                                        ' The values come from gDatabasePresets, not tmpList, so
                                        ' edits made in this form but not yet saved with OK are
                                        ' not copied.
                                        For Each lDatabase As clsDBpreset In gDatabasePresets
                                            If lDatabase.dbName = "LOGGING" Then
                                                ' Line layout, joined by MASTER_SEP_6:
                                                ' Database=name, driver keyword, MDB, DSN, UID, PWD,
                                                ' DB, connection timeout, query timeout, description
                                                ' and server, then 1 or 0 each for logon identity,
                                                ' persisted security info and trusted connection.
                                                Dim tmpData As String = "Database=" & lDatabase.dbName & MASTER_SEP_6

                                                ' These keywords are upper case and differ from the
                                                ' list labels in CreateContent; for example,
                                                ' dbOracleOLEDB is written as ORACLE and dbOracleMS
                                                ' as MSORACLE.
                                                Select Case lDatabase.dbDriver
                                                    Case DatabaseDriver.dbOdbc
                                                        tmpData = tmpData & "ODBC" & MASTER_SEP_6
                                                    Case DatabaseDriver.dbOracleOLEDB
                                                        tmpData = tmpData & "ORACLE" & MASTER_SEP_6
                                                    Case DatabaseDriver.dbOracle
                                                        tmpData = tmpData & "ORACLEODP" & MASTER_SEP_6
                                                    Case DatabaseDriver.dbOLEDB
                                                        tmpData = tmpData & "OLEDB" & MASTER_SEP_6
                                                    Case DatabaseDriver.dbOracleMS
                                                        tmpData = tmpData & "MSORACLE" & MASTER_SEP_6
                                                    Case DatabaseDriver.dbSQLserver
                                                        tmpData = tmpData & "SQLSERVER" & MASTER_SEP_6
                                                    Case DatabaseDriver.dbMYSQL
                                                        tmpData = tmpData & "MYSQL" & MASTER_SEP_6
                                                    Case DatabaseDriver.dbText
                                                        tmpData = tmpData & "TEXT" & MASTER_SEP_6
                                                    Case DatabaseDriver.dbXML
                                                        tmpData = tmpData & "XML" & MASTER_SEP_6
                                                End Select

                                                tmpData = tmpData & lDatabase.dbMDB & MASTER_SEP_6

                                                tmpData = tmpData & lDatabase.dbDSN & MASTER_SEP_6 & lDatabase.dbUID & MASTER_SEP_6 & lDatabase.dbPWD & MASTER_SEP_6 & lDatabase.dbDB & MASTER_SEP_6
                                                tmpData = tmpData & lDatabase.dbConnectionTimeout.ToString & MASTER_SEP_6 & lDatabase.dbQueryTimeout.ToString & MASTER_SEP_6 & lDatabase.dbDescription & MASTER_SEP_6
                                                tmpData = tmpData & lDatabase.dbServer

                                                ' Boolean settings are written as 1 or 0.
                                                If lDatabase.dbUseLogonIdentity = True Then
                                                    tmpData = tmpData & MASTER_SEP_6 & "1"
                                                Else
                                                    tmpData = tmpData & MASTER_SEP_6 & "0"
                                                End If

                                                If lDatabase.dbPersistSecurityInfo = True Then
                                                    tmpData = tmpData & MASTER_SEP_6 & "1"
                                                Else
                                                    tmpData = tmpData & MASTER_SEP_6 & "0"
                                                End If

                                                If lDatabase.dbTrustedConnection = True Then
                                                    tmpData = tmpData & MASTER_SEP_6 & "1"
                                                Else
                                                    tmpData = tmpData & MASTER_SEP_6 & "0"
                                                End If

                                                sWriter.WriteLine(tmpData)

                                                Exit For
                                            End If
                                        Next
                                    Else
                                        ' Existing LOGGING lines are dropped and the new one is
                                        ' written after the header, so a file with one [DATABASES]
                                        ' section ends up with a single LOGGING entry.
                                        If Not lLine.Contains("Database=" & "LOGGING" & MASTER_SEP_6) Then
                                            sWriter.WriteLine(lLine)
                                        End If
                                    End If
                                End While
                            End Using
                        End Using

                        ' The replacement file is encrypted only when access control is ticked.
                        If frmMain.mnuOptionsAccessControl.Checked Then
                            EncryptFile(lTempFile)
                        End If

                        _FileCopy(lTempFile, lReadFile, True)
                    End If
                Next

                MessageHide(True)

                MessageBox.Show("LOGGING has been copied to all Daemons.", "Copy LOGGING", MessageBoxButtons.OK, MessageBoxIcon.Information)

            Catch ex As Exception
                MessageBox.Show(ex.Message, "Save LOGGING", MessageBoxButtons.OK, MessageBoxIcon.Error)

            Finally
                ' Deleted here so the temp file does not stay behind after an error part-way
                ' through the daemons.
                If FileExists(lTempFile) Then
                    System.IO.File.Delete(lTempFile)
                End If
                MessageHide(True)
                MainCursorDefault()
            End Try
        End If

    End Sub

    Private Sub tsCleanDatabases_Click(sender As Object, e As EventArgs) Handles tsCleanDatabases.Click
        CleanupDatabases()
    End Sub

    ''' <summary>
    ''' Finds presets that no configuration uses and offers to remove them. The four system names
    ''' always count as used. Every other handle counts as used when it appears between pipe
    ''' characters in any daemon ini line that is a command, a query trigger, or contains an &lt;rs:
    ''' tag. Local and shared handles are checked in two passes over the same files, each pass
    ''' selecting the unused rows on its own tab. On Yes, both selections are removed silently.
    ''' </summary>
    Private Sub CleanupDatabases()
        MainCursorBusy()
        ' Switching to the Databases tab first makes the later RemoveSelection calls act on the
        ' intended list.
        navDatabases.SelectedPage = pageDatabases

        ' Redraw of the local list is suspended while rows are marked and selected.
        listDatabases.BeginUpdate()

        Try
            Dim lDatabase As String

            ' System names are marked first, so the scan can never offer them for removal.
            For Each lHandle As clsHandleList In handleList
                lDatabase = lHandle.Name

                If lDatabase = "INTERNAL" OrElse lDatabase = "PAIRING" OrElse lDatabase = "LOGGING" OrElse lDatabase = "WEB" Then
                    lHandle.isUsed = True
                End If
            Next

            ' The shared ini is left out; every other ini file in Config is scanned in decrypted
            ' form.
            Dim lFiles As String() = Directory.GetFiles(gInfo.StartupDir & "\Config", "*.ini")
            For Each lIni As String In lFiles
                If Not lIni.Contains(gInfo.SharedIni) Then
                    ' The decrypted text is split on CRLF, and ^ in the patterns below anchors at
                    ' the start of each resulting line.
                    Dim lLines() As String = Split(GetDecrypted(lIni), vbCrLf, -1, CompareMethod.Text)

                    For Each lLine As String In lLines
                        ' Three kinds of line can name a handle: lines starting with command=,
                        ' lines starting with extratrigger=query, and lines containing <rs:
                        ' anywhere. Matching ignores case.
                        If Regex.IsMatch(lLine, "^command\=.*", RegexOptions.IgnoreCase) Then
                            CheckHandles(lLine, False)
                        ElseIf Regex.IsMatch(lLine, "^extratrigger\=query", RegexOptions.IgnoreCase) Then
                            CheckHandles(lLine, False)
                        ElseIf Regex.IsMatch(lLine, "\<rs\:", RegexOptions.IgnoreCase) Then
                            CheckHandles(lLine, False)
                        End If
                    Next
                End If
            Next

            listDatabases.SelectedItems.Clear()
            ' Only rows of local handles still unused are selected; a handle whose row was removed
            ' earlier in this session simply finds no row.
            For Each lHandle As clsHandleList In handleList
                If lHandle.isShared = False AndAlso lHandle.isUsed = False Then
                    For Each lItem As ComponentOwl.BetterListView.BetterListViewItem In listDatabases.Items
                        If lItem.Tag = lHandle.Name Then
                            lItem.Selected = True
                            lItem.EnsureVisible()
                        End If
                    Next
                End If
            Next

            listDatabases.EndUpdate()

            ' Switching tabs clears the selection, so the unused local names are kept here.
            Dim lUnusedLocal As New System.Collections.Generic.List(Of String)
            For Each lItem As ComponentOwl.BetterListView.BetterListViewItem In listDatabases.SelectedItems
                lUnusedLocal.Add(CStr(lItem.Tag))
            Next

            ' Changing the tab raises SelectedPageChanged, which clears every list's selection;
            ' that is why the local names were saved just above.
            navDatabases.SelectedPage = pageShared

            listShared.BeginUpdate()

            ' The same files are read again; this pass marks shared handles only.
            lFiles = Directory.GetFiles(gInfo.StartupDir & "\Config", "*.ini")
            For Each lIni As String In lFiles
                If Not lIni.Contains(gInfo.SharedIni) Then
                    Dim lLines() As String = Split(GetDecrypted(lIni), vbCrLf, -1, CompareMethod.Text)

                    For Each lLine As String In lLines
                        If Regex.IsMatch(lLine, "^command\=.*", RegexOptions.IgnoreCase) Then
                            CheckHandles(lLine, True)
                        ElseIf Regex.IsMatch(lLine, "^extratrigger\=query", RegexOptions.IgnoreCase) Then
                            CheckHandles(lLine, True)
                        ElseIf Regex.IsMatch(lLine, "\<rs\:", RegexOptions.IgnoreCase) Then
                            CheckHandles(lLine, True)
                        End If
                    Next
                End If
            Next

            ' As for local handles, only rows of shared handles still unused are selected.
            listShared.SelectedItems.Clear()
            For Each lHandle As clsHandleList In handleList
                If lHandle.isShared = True AndAlso lHandle.isUsed = False Then
                    For Each lItem As ComponentOwl.BetterListView.BetterListViewItem In listShared.Items
                        If lItem.Tag = lHandle.Name Then
                            lItem.Selected = True
                            lItem.EnsureVisible()
                        End If
                    Next
                End If
            Next

            listShared.EndUpdate()

            ' The total is the saved local names plus the currently selected shared rows.
            If lUnusedLocal.Count = 0 And listShared.SelectedItems.Count = 0 Then
                MessageBox.Show("There are no unused databases!", "Cleanup Databases", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Else
                ' On No, the rows stay selected and nothing is removed.
                If MessageBox.Show("There are " & (lUnusedLocal.Count + listShared.SelectedItems.Count).ToString & " unused databases." & vbCrLf & vbCrLf & "Do you want to remove them?", "Cleanup Databases", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                    ' The Shared tab is active here, so this call removes the selected shared
                    ' presets.
                    RemoveSelection(True)

                    ' Switching back clears the selection again. The saved names reselect the
                    ' local rows, which RemoveSelection's refresh has rebuilt, before the second
                    ' silent removal.
                    navDatabases.SelectedPage = pageDatabases
                    For Each lItem As ComponentOwl.BetterListView.BetterListViewItem In listDatabases.Items
                        If lUnusedLocal.Contains(CStr(lItem.Tag)) Then
                            lItem.Selected = True
                        End If
                    Next
                    ' Second silent removal, now on the Databases tab, for the unused local
                    ' presets.
                    RemoveSelection(True)
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Cleanup Databases", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        Finally
            listDatabases.EndUpdate()
            listShared.EndUpdate()
            listSystem.EndUpdate()
            MainCursorDefault()
        End Try
    End Sub

    ''' <summary>
    ''' Marks each handle of the given kind as used when strLine contains its name between pipe
    ''' characters, ignoring case. For example, a line containing |inst_a| marks inst_a but not
    ''' inst_ab. Handles of the other kind are untouched, and any regex error is ignored.
    ''' </summary>
    Private Sub CheckHandles(ByVal strLine As String, ByVal isShared As Boolean)
        Try
            For Each lHandle As clsHandleList In handleList
                If lHandle.isShared = isShared Then
                    If Regex.IsMatch(strLine, "\|" & lHandle.Name & "\|", RegexOptions.IgnoreCase) Then
                        lHandle.isUsed = True
                    End If
                End If
            Next
        Catch ex As Exception
        End Try
    End Sub

    Private Sub cmRename_Click(sender As Object, e As EventArgs) Handles cmRename.Click
        RenameDatabase()
    End Sub

    ''' <summary>
    ''' Renames the first selected preset of the current tab. The prompt repeats until the new name
    ''' is valid and not used by any other preset, ignoring case; an unchanged or empty name ends
    ''' without changes. A real rename updates the preset, rewrites every reference through
    ''' UpdateInifiles (which also commits), and rebuilds the lists.
    ''' </summary>
    Private Sub RenameDatabase()
        Try
            Dim tmpListView As New BetterListView.BetterListView

            Select Case navDatabases.SelectedPage.Text
                Case "Databases"
                    tmpListView = listDatabases
                Case "Shared"
                    tmpListView = listShared
            End Select

            ' The working preset is found through the selected row's Tag.
            For Each lPreset As clsDBpreset In tmpList
                If lPreset.dbName = tmpListView.SelectedItems(0).Tag Then
' Target of the GoTo below: a clash shows a warning and reopens the prompt, prefilled with the
' current name.
Redo:
                    ' GetUserInput returns True when confirmed and leaves the entered text in
                    ' gUserInput.
                    If GetUserInput("Database name (handle) :", "Rename Database", lPreset.dbName) Then
                        If isValidPresetName(gUserInput) Then
                            If gUserInput <> "" And gUserInput <> lPreset.dbName Then
                                ' The preset itself is skipped, so a change of case only, such as
                                ' inst_a to INST_A, is allowed.
                                For Each lItem As clsDBpreset In tmpList
                                    If lItem.dbName <> lPreset.dbName Then
                                        If lItem.dbName.ToUpper = gUserInput.ToUpper Then
                                            MessageBox.Show("Name [" & gUserInput & "] already exists!", "Name Exists", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                                            GoTo Redo
                                        End If
                                    End If
                                Next

                                ' The name changes before the files are updated, so the working
                                ' list committed inside UpdateInifiles already carries it.
                                Dim lOldName As String = lPreset.dbName
                                lPreset.dbName = gUserInput
                                UpdateInifiles(lOldName, gUserInput)

                                ' After this rebuild the rows carry the new name in their text and
                                ' Tag.
                                RefreshList()

                                ' The committed state is already saved; the flag still makes a
                                ' later OK notify the document.
                                Select Case navDatabases.SelectedPage.Text
                                    Case "Databases"
                                        lChanged = True
                                    Case "Shared"
                                        lSharedChanged = True
                                End Select
                            End If
                        End If
                    End If
                    Exit For
                End If
            Next
        Catch ex As Exception
            MessageBox.Show(ex.Message, "RenameDatabase", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Replaces whole-name matches only: the name may not touch a letter, digit, underscore or
    ''' hyphen on either side. For example, with oldName inst_a, "|inst_a|" and "(inst_a)" change
    ''' but "x-inst_a" does not. The name is escaped so dots or other regex characters match
    ''' literally. "$" in newName is doubled so it is not read as a group reference. Nothing in
    ''' gives Nothing back.
    ''' </summary>
    Private Function ReplaceHandle(ByVal strText As String, ByVal oldName As String, ByVal newName As String) As String
        If strText Is Nothing Then Return strText
        Return Regex.Replace(strText, "(?<![\w-])" & Regex.Escape(oldName) & "(?![\w-])", newName.Replace("$", "$$"), RegexOptions.IgnoreCase)
    End Function

    ''' <summary>
    ''' Rewrites every whole-name occurrence of oldName, ignoring case, in each workflow's command data, scan
    ''' and reject paths, filters and trigger data, and in every other instance's ini file. Only
    ''' whole names match: renaming inst_a to inst_b leaves inst_ab as it is.
    ''' </summary>
    Private Sub UpdateInifiles(ByVal oldName As String, ByVal newName As String)
        Try
            frmMessage.lbMessage.Text = "Updating workflows..."
            frmMessage.Show()
            ' One progress step per workflow, plus one spare. The loop steps up 2 and back 1, a
            ' net gain of 1, and the spare keeps the +2 within Maximum on the last workflow. For
            ' example, 3 workflows give Maximum 4, and the last pass goes 2, 4, 3.
            frmMessage.pbMain.Maximum = gWorkflows.Count + 1
            frmMessage.pbMain.Value = 0
            frmMessage.pbMain.Visible = True

            Dim lWorkflow As clsWorkflow

            For Each lWorkflow In gWorkflows
                frmMessage.lbData.Text = "Workflow: " & lWorkflow.Name

                frmMessage.pbMain.Value += 2
                frmMessage.pbMain.Value -= 1

                frmMessage.Refresh()

                ' Commands are numbered from 1 to CommandsCounter and triggers from 0; triggers
                ' with an empty Trigger are left alone.
                For lIndex As Integer = 1 To lWorkflow.CommandsCounter
                    lWorkflow.Commands(lIndex).Data = ReplaceHandle(lWorkflow.Commands(lIndex).Data, oldName, newName)
                Next

                ' Paths and filters can contain handles too, so they get the same whole-name
                ' replacement.
                lWorkflow.ScanDirectory = ReplaceHandle(lWorkflow.ScanDirectory, oldName, newName)
                lWorkflow.DOSfilter = ReplaceHandle(lWorkflow.DOSfilter, oldName, newName)
                lWorkflow.InputFilter = ReplaceHandle(lWorkflow.InputFilter, oldName, newName)
                lWorkflow.RejectFilter = ReplaceHandle(lWorkflow.RejectFilter, oldName, newName)
                lWorkflow.RejectedDirectory = ReplaceHandle(lWorkflow.RejectedDirectory, oldName, newName)

                If Not (lWorkflow.Triggers Is Nothing) Then
                    For i As Integer = 0 To lWorkflow.Triggers.Count - 1
                        If lWorkflow.Triggers(i).Trigger <> "" Then
                            lWorkflow.Triggers(i).Data = ReplaceHandle(lWorkflow.Triggers(i).Data, oldName, newName)
                        End If
                    Next
                End If
            Next

            ' The open workflow's diagram is reloaded so it shows the new names.
            If Not (gSelectedWorkflow Is Nothing) Then
                LoadDiagram(gSelectedWorkflow, False)
            End If

            frmMessage.pbMain.Visible = False
            frmMessage.lbMessage.Text = "Updating other daemons..."
            frmMessage.Refresh()

            ' Other daemon files are edited as whole text, not line by line, so a whole-name match
            ' anywhere in the file changes, including entries under [DATABASES].
            Dim lFiles As String() = Directory.GetFiles(gInfo.StartupDir & "\" & GetConfigRemote(False), "*.ini")
            For Each lIni As String In lFiles
                ' The current instance's own ini is skipped.
                If Not lIni.Contains(gInfo.ServiceName & dInstance & ".ini") Then
                    frmMessage.lbData.Text = "Configuration: " & Path.GetFileName(lIni)

                    ' Each file is read through GetDecrypted and written back as plain text before
                    ' the optional encryption below.
                    Dim lDecrypted As String = GetDecrypted(lIni)

                    lDecrypted = ReplaceHandle(lDecrypted, oldName, newName)

                    System.IO.File.WriteAllText(lIni, lDecrypted, System.Text.Encoding.Default)

                    ' And binds tighter than Or. The file is encrypted for a remote session to a
                    ' server other than localhost, or whenever access control is ticked.
                    If gRemoteConnected And frmMain.lRemoteServer <> "localhost" Or frmMain.mnuOptionsAccessControl.Checked Then
                        EncryptFile(lIni)
                    End If
                End If
            Next

            ' Commits tmpList to the globals at once, since workflows and files already carry the
            ' new name. Cancel is then disabled because it could no longer undo the rename.
            SaveSettings()

            cmdCancel.Enabled = False
        Catch ex As Exception
            MessageBox.Show(ex.Message, "UpdateInifiles", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            frmMessage.pbMain.Visible = False
            frmMessage.Hide()
            MainCursorDefault()
        End Try
    End Sub

    ''' <summary>
    ''' Runs the connection test dialog on the selected preset of the current tab. It uses the
    ''' working copy in tmpList, so settings changed in this form but not yet saved are the ones
    ''' tested.
    ''' </summary>
    Private Sub cmTestConnection_Click(sender As Object, e As EventArgs) Handles cmTestConnection.Click
        Try

            Dim tmpListView As New BetterListView.BetterListView

            Select Case navDatabases.SelectedPage.Text
                Case "Databases"
                    tmpListView = listDatabases
                Case "Shared"
                    tmpListView = listShared
                Case "System"
                    tmpListView = listSystem
            End Select

            ' Looked up by Tag; the test dialog opens for the first match only.
            For Each lPreset As clsDBpreset In tmpList
                If lPreset.dbName = tmpListView.SelectedItems(0).Tag Then

                    Using lFrm As New frmDatabaseTest
                        lFrm.NoExtraTests = False
                        lFrm.InitTest(lPreset)
                        lFrm.ShowDialog()

                        lTest = Nothing
                        Exit For
                    End Using
                End If
            Next
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Test Connection", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Clears every selection on each tab change, disables Remove until a new row is picked, and
    ''' allows Add on every tab except System. The cleanup routine relies on this clearing.
    ''' </summary>
    Private Sub navDatabases_SelectedPageChanged(sender As Object, e As EventArgs) Handles navDatabases.SelectedPageChanged
        listDatabases.SelectedItems.Clear()
        listShared.SelectedItems.Clear()
        listSystem.SelectedItems.Clear()

        cmdRemove.Enabled = False

        Select Case navDatabases.SelectedPage.Text
            Case "System"
                cmdAdd.Enabled = False
            Case Else
                cmdAdd.Enabled = True
        End Select

        ' These limits apply only to remote sessions on a server other than localhost; a
        ' restricted account then also cannot add on the Shared tab.
        If gRemoteConnected And frmMain.lRemoteServer <> "localhost" Then
            If Not (gActiveAccount Is Nothing) Then
                If gActiveAccount.Username.ToUpper <> "ADMIN" And gActiveAccount.Administrator = False Then

                    Select Case navDatabases.SelectedPage.Text
                        Case "Shared"
                            cmdAdd.Enabled = False

                            cmdRemove.Enabled = False

                        Case "System"
                            cmdAdd.Enabled = False
                            cmdRemove.Enabled = False
                    End Select

                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Works the same way as the LOGGING copy, but for the WEB preset. The committed WEB entry from
    ''' gDatabasePresets replaces any WEB line in each daemon's ini, right after the [DATABASES]
    ''' header, using the same field layout and encryption rule.
    ''' </summary>
    Private Sub cmdWEBsaveAll_Click(sender As Object, e As EventArgs) Handles cmdWEBsaveAll.Click
        If MessageBox.Show("Are you sure you want to copy WEB to all configurations?", "Copy WEB", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then

            MainCursorBusy()
            Dim lTempFile As String = Path.GetTempFileName()

            Try
                Dim lReadFile As String
                Dim lLine As String

                Dim lDaemons As Short = gInfo.NumDaemons

                For i As Short = 1 To lDaemons
                    frmMessage.lbMessage.Text = "Copying to Daemon#" & i.ToString.PadLeft(2, "0") & " ....."
                    frmMessage.Show()

                    lReadFile = gInfo.StartupDir & "\" & "Config" & "\" & gInfo.ConfigIni & i.ToString & ".ini"
                    If gRemoteConnected And frmMain.lRemoteServer <> "localhost" Then
                        lReadFile = gInfo.StartupDir & "\" & GetConfigRemote(False) & "\" & gInfo.ConfigIni & i.ToString & ".ini"
                    End If

                    If FileExists(lReadFile) Then
                        If isEncrypted(lReadFile) Then
                            DecryptFile(lReadFile)
                        End If

                        Using sReader As New StreamReader(lReadFile, System.Text.Encoding.Default)
                            Using sWriter As New StreamWriter(lTempFile, False, System.Text.Encoding.Default)

                                While Not sReader.EndOfStream
                                    lLine = sReader.ReadLine()

                                    If lLine.Contains("[DATABASES]") Then
                                        sWriter.WriteLine("[DATABASES]")

                                        For Each lDatabase As clsDBpreset In gDatabasePresets
                                            If lDatabase.dbName = "WEB" Then
                                                Dim tmpData As String = "Database=" & lDatabase.dbName & MASTER_SEP_6

                                                Select Case lDatabase.dbDriver
                                                    Case DatabaseDriver.dbOdbc
                                                        tmpData = tmpData & "ODBC" & MASTER_SEP_6
                                                    Case DatabaseDriver.dbOracleOLEDB
                                                        tmpData = tmpData & "ORACLE" & MASTER_SEP_6
                                                    Case DatabaseDriver.dbOracle
                                                        tmpData = tmpData & "ORACLEODP" & MASTER_SEP_6
                                                    Case DatabaseDriver.dbOLEDB
                                                        tmpData = tmpData & "OLEDB" & MASTER_SEP_6
                                                    Case DatabaseDriver.dbOracleMS
                                                        tmpData = tmpData & "MSORACLE" & MASTER_SEP_6
                                                    Case DatabaseDriver.dbSQLserver
                                                        tmpData = tmpData & "SQLSERVER" & MASTER_SEP_6
                                                    Case DatabaseDriver.dbMYSQL
                                                        tmpData = tmpData & "MYSQL" & MASTER_SEP_6
                                                    Case DatabaseDriver.dbText
                                                        tmpData = tmpData & "TEXT" & MASTER_SEP_6
                                                    Case DatabaseDriver.dbXML
                                                        tmpData = tmpData & "XML" & MASTER_SEP_6
                                                End Select

                                                tmpData = tmpData & lDatabase.dbMDB & MASTER_SEP_6

                                                tmpData = tmpData & lDatabase.dbDSN & MASTER_SEP_6 & lDatabase.dbUID & MASTER_SEP_6 & lDatabase.dbPWD & MASTER_SEP_6 & lDatabase.dbDB & MASTER_SEP_6
                                                tmpData = tmpData & lDatabase.dbConnectionTimeout.ToString & MASTER_SEP_6 & lDatabase.dbQueryTimeout.ToString & MASTER_SEP_6 & lDatabase.dbDescription & MASTER_SEP_6
                                                tmpData = tmpData & lDatabase.dbServer

                                                If lDatabase.dbUseLogonIdentity = True Then
                                                    tmpData = tmpData & MASTER_SEP_6 & "1"
                                                Else
                                                    tmpData = tmpData & MASTER_SEP_6 & "0"
                                                End If

                                                If lDatabase.dbPersistSecurityInfo = True Then
                                                    tmpData = tmpData & MASTER_SEP_6 & "1"
                                                Else
                                                    tmpData = tmpData & MASTER_SEP_6 & "0"
                                                End If

                                                If lDatabase.dbTrustedConnection = True Then
                                                    tmpData = tmpData & MASTER_SEP_6 & "1"
                                                Else
                                                    tmpData = tmpData & MASTER_SEP_6 & "0"
                                                End If

                                                sWriter.WriteLine(tmpData)

                                                Exit For
                                            End If
                                        Next
                                    Else
                                        ' Existing WEB lines are dropped so that only the newly
                                        ' written one remains.
                                        If Not lLine.Contains("Database=" & "WEB" & MASTER_SEP_6) Then
                                            sWriter.WriteLine(lLine)
                                        End If
                                    End If
                                End While
                            End Using
                        End Using

                        ' As for LOGGING, the replacement file is encrypted only when access
                        ' control is ticked.
                        If frmMain.mnuOptionsAccessControl.Checked Then
                            EncryptFile(lTempFile)
                        End If

                        _FileCopy(lTempFile, lReadFile, True)
                    End If
                Next

                MessageHide(True)

                MessageBox.Show("WEB has been copied to all Daemons.", "Copy WEB", MessageBoxButtons.OK, MessageBoxIcon.Information)

            Catch ex As Exception
                MessageBox.Show(ex.Message, "Save WEB", MessageBoxButtons.OK, MessageBoxIcon.Error)

            Finally
                If FileExists(lTempFile) Then
                    System.IO.File.Delete(lTempFile)
                End If
                MessageHide(True)
                MainCursorDefault()
            End Try
        End If

    End Sub

    ''' <summary>
    ''' Clearing a system entry keeps it but sets its driver to not configured, in tmpList only.
    ''' LOGGING and WEB raise the local flag, while INTERNAL and PAIRING raise the shared one,
    ''' matching the fixed shared flags SaveSettings gives them.
    ''' </summary>
    Private Sub cmClear_Click(sender As Object, e As EventArgs) Handles cmClear.Click
        If MessageBox.Show("Are you sure you want to clear the selected database(s)?", "Clear Database", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
            For Each lItem As ComponentOwl.BetterListView.BetterListViewItem In listSystem.SelectedItems
                For i As Integer = 1 To tmpList.Count
                    ' Tag holds the dbName, which finds the working preset; the inner search stops
                    ' at the first match.
                    If CType(tmpList(i), clsDBpreset).dbName = lItem.Tag Then
                        CType(tmpList(i), clsDBpreset).dbDriver = DatabaseDriver.dbNotConfigured
                        If lItem.Tag = "LOGGING" Or lItem.Tag = "WEB" Then
                            lChanged = True
                        Else
                            lSharedChanged = True
                        End If
                        Exit For
                    End If
                Next
            Next

            RefreshList()
        End If
    End Sub

End Class
