' Lets the user browse and manage configuration backups kept as subdirectories of
' gConfiguration.BackupDirectory. It works on the local disk, or through task calls to the
' connected remote server when that server is not localhost. ListRefresh fills the list from each
' backup's Info file or from the server's getbackupinfo reply. Each item's Tag stores the
' protected flag, directory name, description and date joined by ~. Selection events split that
' Tag into strBackupID and bSelectedProtected, which the protect, rename, delete and restore
' actions use before calling ListRefresh again. Directories whose names begin with P count as
' protected.
#Region "Imports"

Imports System.IO
Imports System.Text
Imports ComponentFactory.Krypton.Toolkit
Imports ComponentOwl.BetterListView

#End Region

Public Class frmManageBackups
#Region "Enums"

#End Region

#Region "Declarations"
    ''' <summary>
    ''' Directory name of the selected backup, taken from Tag field 1. Every per-backup action
    ''' builds its path as BackupDirectory\strBackupID, so a selection event must set it first.
    ''' </summary>
    Private strBackupID As String = ""
    ''' <summary>
    ''' Protected flag from Tag field 0; here it only decides whether the Protect menu item is
    ''' enabled.
    ''' </summary>
    Private bSelectedProtected As Boolean
    ''' <summary>
    ''' Working list of clsBackup entries for one ListFiles pass; it is replaced with a new
    ''' Collection at the start of each call.
    ''' </summary>
    Private gDirs As Collection = New Collection
    ''' <summary>
    ''' Re-entrancy guard for _Resize, because changing a column width raises the column width
    ''' events that call _Resize again.
    ''' </summary>
    Private _isSizing As Boolean = False
#End Region

#Region "Form Events"

    ''' <summary>
    ''' Holds one backup directory's full path so gDirs can be sorted by it before list items are
    ''' built.
    ''' </summary>
    Private Class clsBackup
        Public strDirectory As String
        Public myKey As String
    End Class

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub

    ''' <summary>
    ''' Makes column 0 fill what the client area leaves after column 1 and the vertical scrollbar.
    ''' For example, a 400-pixel client, a 120-pixel column 1 and a 17-pixel scrollbar give column 0
    ''' a width of 263.
    ''' </summary>
    Private Sub _Resize()
        Try
            If _isSizing = False Then
                _isSizing = True
                listBackups.Columns(0).Width = Math.Truncate(listBackups.ClientRectangle.Width - listBackups.Columns(1).Width - listBackups.VScrollBarWidth)
                _isSizing = False
            End If
        Catch ex As Exception
            ' Clears the guard on any failure so later resizes are not blocked for good.
            _isSizing = False
        End Try
    End Sub

    Private Sub cmdClose_Click(sender As Object, e As EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Clears the list and refills it from the remote server when one is connected and is not
    ''' localhost, otherwise from the local folder. Protected backups are listed first so they
    ''' appear above regular ones.
    ''' </summary>
    Private Sub ListRefresh()

        listBackups.Items().Clear()

        ' And does not short-circuit, so frmMain.lRemoteServer is read even when not connected;
        ' every action below repeats this same remote test.
        If gRemoteConnected And frmMain.lRemoteServer <> "localhost" Then
            ListRemoteFiles()
            Exit Sub
        End If

        ListFiles(True)
        ListFiles(False)

    End Sub

    ''' <summary>
    ''' Builds list items from the server's getbackupinfo reply. Records are separated by
    ''' MASTER_SEP_4, and each record holds fields separated by MASTER_SEP_7 in the order protected
    ''' flag, description, date, directory name.
    ''' </summary>
    Private Sub ListRemoteFiles()
        Dim dAll As String
        Dim aAll() As String
        Dim sAll As String
        Dim lvItem As ComponentOwl.BetterListView.BetterListViewItem

        Try

            ' If the server does not answer, RemoteDie is called and the list stays empty.
            If Not RemoteAlive() Then
                RemoteDie()
                Exit Sub
            End If

            dAll = frmMain.server.Task(frmMain.serverSessionID, "getbackupinfo", New String() {gConfiguration.BackupDirectory})

            ' An empty reply means no backups; ListRefresh has already cleared the list.
            If dAll = "" Then
                Exit Sub
            End If

            aAll = Split(dAll, MASTER_SEP_4, , vbTextCompare)

            For Each sAll In aAll

                ' Skips empty pieces, such as the one left after a trailing separator.
                If sAll = "" Then
                    Continue For
                End If

                lvItem = New ComponentOwl.BetterListView.BetterListViewItem

                lvItem.Text = Split(sAll, MASTER_SEP_7, , vbTextCompare)(1)
                lvItem.SubItems.Add("")
                lvItem.SubItems(1).Text = Split(sAll, MASTER_SEP_7, , vbTextCompare)(2)
                ' Field 0 must be a string CBool accepts, such as True or 1. Anything else throws,
                ' which ends the loop through the Catch below and keeps the items added so far.
                If CBool(Split(sAll, MASTER_SEP_7, , vbTextCompare)(0)) = True Then
                    lvItem.Image = ilList.Images("locked")
                Else
                    lvItem.Image = ilList.Images("open")
                End If
                If CBool(Split(sAll, MASTER_SEP_7, , vbTextCompare)(0)) = True Then
                    lvItem.Tag = "1~"
                Else
                    lvItem.Tag = "0~"
                End If
                ' Reorders the remote fields into the same Tag layout ListFiles uses
                ' (flag~directory~description~date), so the selection handlers and
                ' ChangeDescription read both sources alike.
                lvItem.Tag &= Split(sAll, MASTER_SEP_7, , vbTextCompare)(3) & "~" & Split(sAll, MASTER_SEP_7, , vbTextCompare)(1) & "~" & Split(sAll, MASTER_SEP_7, , vbTextCompare)(2)
                listBackups.Items.Add(lvItem)

            Next

        Catch ex As Exception
            ' Any parse or call failure is shown here instead of reaching ListRefresh.
            MessageBox.Show(ex.Message, "ListRemoteFiles", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try

    End Sub

    ''' <summary>
    ''' Adds either the protected or the regular backups of the local backup folder, listing only
    ''' subdirectories that contain an Info file. Entries are first gathered into gDirs and sorted,
    ''' then each Info file is read to build the item.
    ''' </summary>
    Private Sub ListFiles(ByVal bProtected As Boolean)
        Dim dirinfo As New System.IO.DirectoryInfo(gConfiguration.BackupDirectory)
        Dim backupInfo As ComponentOwl.BetterListView.BetterListViewItem
        Dim strDescription As String = ""
        Dim strDate As String = ""

        gDirs = New Collection
        Dim entry As clsBackup

        For Each directory As System.IO.DirectoryInfo In dirinfo.GetDirectories()
            ' Directory names have at least one character, so Substring(0, 1) always has a
            ' character to take.
            If (bProtected And directory.Name.Substring(0, 1) = "P") Or (Not bProtected And directory.Name.Substring(0, 1) <> "P") Then
                If FileExists(directory.FullName & "\Info") Then
                    entry = New clsBackup
                    entry.strDirectory = directory.FullName
                    gDirs.Add(entry)
                End If
            End If
        Next
        ' SortCollection is given the strDirectory field; since every entry has the same parent
        ' path, the order follows the folder names.
        SortCollection(gDirs, "strDirectory", True, "")

        For Each entry In gDirs
            Dim backupDir As System.IO.FileInfo = New System.IO.FileInfo(entry.strDirectory)
            ' The prefix and Info checks repeat those of the first loop, so a folder whose Info
            ' file vanished in between is skipped instead of reaching the reader.
            If (bProtected And backupDir.Name.Substring(0, 1) = "P") Or (Not bProtected And backupDir.Name.Substring(0, 1) <> "P") Then
                If FileExists(backupDir.FullName & "\Info") Then
                    ' The Info file holds the description on its first line and the date on its
                    ' second, the same layout ChangeDescription writes. A missing line leaves that
                    ' value Nothing.
                    Using reader As New StreamReader(backupDir.FullName & "\Info", Encoding.Default)
                        strDescription = reader.ReadLine
                        strDate = reader.ReadLine
                    End Using
                    backupInfo = New ComponentOwl.BetterListView.BetterListViewItem
                    backupInfo.Text = strDescription
                    backupInfo.SubItems.Add("")
                    backupInfo.SubItems(1).Text = strDate
                    If bProtected Then
                        backupInfo.Image = ilList.Images("locked")
                    Else
                        backupInfo.Image = ilList.Images("open")
                    End If
                    If bProtected Then
                        backupInfo.Tag = "1~"
                    Else
                        backupInfo.Tag = "0~"
                    End If
                    ' The ~ separator in this Tag is why ChangeDescription rejects descriptions
                    ' containing it.
                    backupInfo.Tag &= backupDir.Name & "~" & strDescription & "~" & strDate
                    listBackups.Items.Add(backupInfo)
                End If
            End If
        Next

    End Sub

    ''' <summary>
    ''' Applies the configured main font to the list and stops with a message if the backup folder
    ''' is not found. That check uses the local file system even in remote mode, and on failure the
    ''' form closes without listing anything.
    ''' </summary>
    Private Sub frmManageBackups_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.Text = "Manage Backups for " & frmMain.lRemoteServer
        With listBackups
            .BorderStyle = BorderStyle.None
            .Font = New Font(gConfiguration.MainFont, 9.0, FontStyle.Regular, GraphicsUnit.Point)
            .FontItems = New Font(gConfiguration.MainFont, 9.0, FontStyle.Regular, GraphicsUnit.Point)
            .FontGroups = New Font(gConfiguration.MainFont, 10.25, FontStyle.Bold, GraphicsUnit.Point)
        End With

        If Not DirectoryExists(gConfiguration.BackupDirectory) Then
            MessageBox.Show("Backup directory does not exist!", "Attention", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Me.Close()
            Exit Sub
        End If

        ListRefresh()

        _Resize()

    End Sub

    ''' <summary>
    ''' Turns the selected regular backup into a protected one. Remotely the server's backupprotect
    ''' task does it. Locally the folder is renamed to P plus one more than the highest existing
    ''' protected number, padded to two digits.
    ''' </summary>
    Private Sub mnuProtect_Click(sender As Object, e As EventArgs) Handles mnuProtect.Click
        Dim strResult As String
        Dim dirinfo As System.IO.DirectoryInfo
        Dim dirs() As System.IO.DirectoryInfo
        ' Starts at 1, so with no protected backups yet the first one becomes P02.
        Dim iNum As Integer = 1

        If gRemoteConnected And frmMain.lRemoteServer <> "localhost" Then
            If Not RemoteAlive() Then
                RemoteDie()
                Exit Sub
            End If
            strResult = frmMain.server.Task(frmMain.serverSessionID, "backupprotect", New String() {gConfiguration.BackupDirectory, strBackupID})
            If strResult <> "1" Then
                MessageBox.Show("Could not protect backup on remote server!", "Protect Backup", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            End If
        Else
            dirinfo = New System.IO.DirectoryInfo(gConfiguration.BackupDirectory)

            dirs = dirinfo.GetDirectories("P*", SearchOption.TopDirectoryOnly)
            For Each dir As System.IO.DirectoryInfo In dirs
                ' Every P* folder name must be P followed by digits, since Integer.Parse throws
                ' otherwise. Example: with P03 and P07 present, iNum ends at 7 and the backup
                ' becomes P08; past 99 the name simply grows, such as P100.
                If Integer.Parse(dir.Name.Substring(1, dir.Name.Length - 1)) > iNum Then
                    iNum = Integer.Parse(dir.Name.Substring(1, dir.Name.Length - 1))
                End If
            Next
            iNum += 1
            ' The move keeps the Info file inside the folder, so the backup reappears in the
            ' protected group on the next ListRefresh.
            Directory.Move(gConfiguration.BackupDirectory & "\" & strBackupID, gConfiguration.BackupDirectory & "\P" & iNum.ToString.PadLeft(2, "0"c))
        End If

        ListRefresh()

    End Sub

    Private Sub mnuChangeDescription_Click(sender As Object, e As EventArgs) Handles mnuChangeDescription.Click

        ChangeDescription()

    End Sub

    ''' <summary>
    ''' Asks for a new description, prefilled from Tag field 2, and rewrites the Info file keeping
    ''' the stored date from Tag field 3. It reads SelectedItems(0), so an item must be selected; F2
    ''' checks this, and the context menu is disabled while nothing is selected.
    ''' </summary>
    Private Sub ChangeDescription()
        Dim strString() As String = listBackups.SelectedItems(0).Tag.Split("~"c)
        Dim strResult As String

        If GetUserInput("Change Backup Description", "Description :", strString(2)) Then
            ' A ~ would shift the Tag fields on the next selection, so it is refused.
            If gUserInput.Contains("~") Then
                MessageBox.Show("Description must not contain the ~ sign!", "Attention", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                Exit Sub
            End If
            If gRemoteConnected And frmMain.lRemoteServer <> "localhost" Then
                If Not RemoteAlive() Then
                    RemoteDie()
                    Exit Sub
                End If
                ' The server gets the Info path plus the new description and old date joined by
                ' MASTER_SEP_7; any reply other than 1 counts as failure.
                strResult = frmMain.server.Task(frmMain.serverSessionID, "backupchangedescription", New String() {gConfiguration.BackupDirectory & "\" & strBackupID & "\Info", gUserInput & MASTER_SEP_7 & strString(3)})
                If strResult <> "1" Then
                    MessageBox.Show("Could not change backup description on remote server!", "Change Description", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                End If
            Else
                ' False overwrites the Info file instead of appending, leaving exactly the two
                ' lines ListFiles reads.
                Using writer As New StreamWriter(gConfiguration.BackupDirectory & "\" & strBackupID & "\Info", False, Encoding.Default)
                    writer.WriteLine(gUserInput)
                    writer.WriteLine(strString(3))
                End Using
            End If
            ListRefresh()
        End If
    End Sub

    Private Sub mnuDelete_Click(sender As Object, e As EventArgs) Handles mnuDelete.Click

        BackupDelete()

    End Sub

    ''' <summary>
    ''' Deletes the selected backup folder and all its contents after confirmation, through either
    ''' the server's backupdelete task or a recursive Directory.Delete, then refreshes the list.
    ''' </summary>
    Private Sub BackupDelete()
        Dim strResult As String

        If MessageBox.Show("Are you sure you want to delete the selected backup?", "Attention", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
            If gRemoteConnected And frmMain.lRemoteServer <> "localhost" Then
                If Not RemoteAlive() Then
                    RemoteDie()
                    Exit Sub
                End If
                strResult = frmMain.server.Task(frmMain.serverSessionID, "backupdelete", New String() {gConfiguration.BackupDirectory & "\" & strBackupID})
                If strResult <> "1" Then
                    MessageBox.Show("Could not delete backup on remote server!", "Delete Backup", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                End If
            Else
                Directory.Delete(gConfiguration.BackupDirectory & "\" & strBackupID, True)
            End If
            ListRefresh()
        End If

    End Sub
    ''' <summary>
    ''' Locally removes every top-level folder matching P*, including any without an Info file that
    ''' the list does not show.
    ''' </summary>
    Private Sub mnuDeleteProtected_Click(sender As Object, e As EventArgs) Handles mnuDeleteProtected.Click
        Dim strResult As String
        Dim dirinfo As System.IO.DirectoryInfo
        Dim dirs() As System.IO.DirectoryInfo

        If MessageBox.Show("Are you sure you want to delete all protected backups?", "Attention", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
            If gRemoteConnected And frmMain.lRemoteServer <> "localhost" Then
                If Not RemoteAlive() Then
                    RemoteDie()
                    Exit Sub
                End If
                strResult = frmMain.server.Task(frmMain.serverSessionID, "backupdeleteprotected", New String() {gConfiguration.BackupDirectory})
                If strResult <> "1" Then
                    MessageBox.Show("Could not delete protected backups on remote server!", "Delete Protected Backups", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                End If
            Else
                dirinfo = New System.IO.DirectoryInfo(gConfiguration.BackupDirectory)
                dirs = dirinfo.GetDirectories("P*", SearchOption.TopDirectoryOnly)
                For Each dir As System.IO.DirectoryInfo In dirs
                    Directory.Delete(dir.FullName, True)
                Next
            End If
            ListRefresh()
        End If
    End Sub

    ''' <summary>
    ''' Locally removes every top-level folder whose name does not start with P, whether or not it
    ''' holds an Info file.
    ''' </summary>
    Private Sub mnuDeleteRegular_Click(sender As Object, e As EventArgs) Handles mnuDeleteRegular.Click
        Dim strResult As String
        Dim dirinfo As System.IO.DirectoryInfo
        Dim dirs() As System.IO.DirectoryInfo

        If MessageBox.Show("Are you sure you want to delete all regular backups?", "Attention", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
            If gRemoteConnected And frmMain.lRemoteServer <> "localhost" Then
                If Not RemoteAlive() Then
                    RemoteDie()
                    Exit Sub
                End If
                strResult = frmMain.server.Task(frmMain.serverSessionID, "backupdeleteregular", New String() {gConfiguration.BackupDirectory})
                If strResult <> "1" Then
                    MessageBox.Show("Could not delete regular backups on remote server!", "Delete Regular Backups", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                End If
            Else
                dirinfo = New System.IO.DirectoryInfo(gConfiguration.BackupDirectory)
                dirs = dirinfo.GetDirectories("*", SearchOption.TopDirectoryOnly)
                For Each dir As System.IO.DirectoryInfo In dirs
                    If dir.Name.Substring(0, 1) <> "P" Then
                        Directory.Delete(dir.FullName, True)
                    End If
                Next
            End If
            ListRefresh()
        End If
    End Sub

    ''' <summary>
    ''' Restores the selected backup after confirmation while a busy cursor and frmMessage are
    ''' shown. Remotely the server restores it, then the local copy of the remote configuration is
    ''' refreshed. Locally each top-level .ini file of the backup is copied into the Config folder.
    ''' Either way the main form reloads and this form closes.
    ''' </summary>
    Private Sub mnuRestore_Click(sender As Object, e As EventArgs) Handles mnuRestore.Click
        Dim strResult As String
        Dim files() As String
        Dim sFile As String
        Dim finfo As System.IO.FileInfo

        If MessageBox.Show("Are you sure you want to restore the selected backup?", "Attention", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
            MainCursorBusy()
            frmMessage.lbMessage.Text = "Restoring backup....."
            frmMessage.Show()
            frmMessage.Refresh()
            If gRemoteConnected And frmMain.lRemoteServer <> "localhost" Then
                'restore remote
                If Not RemoteAlive() Then
                    RemoteDie()
                Else

                    strResult = frmMain.server.Task(frmMain.serverSessionID, "backuprestore", New String() {gConfiguration.BackupDirectory & "\" & strBackupID})
                    If strResult <> "1" Then
                        MessageBox.Show("Could not restore backup on remote server!", "Restore Backup", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    Else

                        If frmMain.lRemoteServer <> "localhost" Then
                            ' The local folder named by GetConfigRemote is deleted only if that
                            ' name contains .Remote.
                            If GetConfigRemote(False).Contains(".Remote") AndAlso DirectoryExists(Application.StartupPath & "\" & GetConfigRemote(False)) Then
                                Directory.Delete(Application.StartupPath & "\" & GetConfigRemote(False), True)
                            End If
                        End If

                        Dim iNum As Integer = frmMain.serverNumDaemons
                        Dim key As String = frmMain.serverKey
                        Dim result As String = ""

                        ' Downloads one configuration per server daemon, numbered from 1, decrypts
                        ' it with frmMain.serverKey and saves it as ConfigIni plus the number;
                        ' daemon 2, for example, gives ConfigIni & "2.ini". An empty reply skips
                        ' that daemon without a message.
                        For i As Integer = 1 To iNum
                            result = frmMain.server.Task(frmMain.serverSessionID, "downloadconfiguration", New String() {i.ToString})
                            If result <> "" Then
                                File.WriteAllText(Application.StartupPath & "\" & GetConfigRemote(False) & "\" & gInfo.ConfigIni & i.ToString & ".ini", newDecrypt(result, key), System.Text.Encoding.Default)
                            End If
                        Next

                        'get shared.ini
                        result = frmMain.server.Task(frmMain.serverSessionID, "downloadconfiguration", New String() {"shared"})
                        ' Unlike the daemon files, a missing shared configuration is reported to
                        ' the user.
                        If result <> "" Then
                            File.WriteAllText(Application.StartupPath & "\" & GetConfigRemote(False) & "\" & gInfo.SharedIni, newDecrypt(result, key), System.Text.Encoding.Default)
                        Else
                            MessageBox.Show("The shared configuration could not be retrieved!", "Error Loading Shared", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                        End If

                    End If
                End If

            Else
                'get files
                files = IO.Directory.GetFiles(gConfiguration.BackupDirectory & "\" & strBackupID, "*.ini", System.IO.SearchOption.TopDirectoryOnly)
                For Each sFile In files
                    finfo = New System.IO.FileInfo(sFile)
                    ' True overwrites the existing configuration file of the same name.
                    _FileCopy(finfo.FullName, gInfo.StartupDir & "\Config\" & finfo.Name, True)
                    ' With access control on, each restored file is encrypted unless it already
                    ' is.
                    If frmMain.mnuOptionsAccessControl.Checked Then
                        If Not isEncrypted(gInfo.StartupDir & "\Config\" & finfo.Name) Then
                            EncryptFile(gInfo.StartupDir & "\Config\" & finfo.Name)
                        End If
                    End If
                Next

            End If

            ' These steps also run when RemoteDie was called or the server refused, so the form
            ' always closes after a confirmed restore.
            MessageHide(True)

            MainCursorDefault()
            Reload(False)
            Me.Close()
        End If

    End Sub

    ''' <summary>
    ''' Both column width events re-run _Resize; the _isSizing guard stops the width it sets from
    ''' recursing.
    ''' </summary>
    Private Sub listBackups_ColumnWidthChanged(sender As Object, eventArgs As BetterListViewColumnWidthChangedEventArgs) Handles listBackups.ColumnWidthChanged
        _Resize()
    End Sub

    Private Sub listBackups_ColumnWidthChanging(sender As Object, eventArgs As BetterListViewColumnWidthChangingEventArgs) Handles listBackups.ColumnWidthChanging
        _Resize()
    End Sub

    ''' <summary>
    ''' Delete and F2 act only when an item is selected, the same condition that enables the context
    ''' menu.
    ''' </summary>
    Private Sub listBackups_KeyDown(sender As Object, e As KeyEventArgs) Handles listBackups.KeyDown
        If listBackups.SelectedItems.Count > 0 Then
            Select Case e.KeyCode
                Case Keys.Delete
                    BackupDelete()
                Case Keys.F2
                    ChangeDescription()
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Reads the first selected item's Tag into strBackupID and bSelectedProtected and enables the
    ''' context menu, disabling Protect for backups that already are protected.
    ''' </summary>
    Private Sub listBackups_MouseDown(sender As Object, e As MouseEventArgs) Handles listBackups.MouseDown
        If listBackups.SelectedItems.Count > 0 Then
            cmBackups.Enabled = True
            Dim strString() As String = listBackups.SelectedItems(0).Tag.Split("~"c)
            bSelectedProtected = CBool(strString(0))
            strBackupID = strString(1)
            If bSelectedProtected Then
                mnuProtect.Enabled = False
            Else
                mnuProtect.Enabled = True
            End If
        Else
            cmBackups.Enabled = False
        End If
    End Sub
    Private Sub listBackups_Resize(sender As Object, e As EventArgs) Handles listBackups.Resize
        _Resize()
    End Sub

    ''' <summary>
    ''' Does the same as the MouseDown handler, so keyboard selection is tracked too. With nothing
    ''' selected the context menu is disabled, but strBackupID keeps its last value.
    ''' </summary>
    Private Sub listBackups_SelectedItemsChanged(sender As Object, eventArgs As BetterListViewSelectedItemsChangedEventArgs) Handles listBackups.SelectedItemsChanged
        If listBackups.SelectedItems.Count > 0 Then
            cmBackups.Enabled = True
            Dim strString() As String = listBackups.SelectedItems(0).Tag.Split("~"c)
            bSelectedProtected = CBool(strString(0))
            strBackupID = strString(1)
            If bSelectedProtected Then
                mnuProtect.Enabled = False
            Else
                mnuProtect.Enabled = True
            End If
        Else
            cmBackups.Enabled = False
        End If
    End Sub
#End Region

#Region "Form Functions"

#End Region

End Class
