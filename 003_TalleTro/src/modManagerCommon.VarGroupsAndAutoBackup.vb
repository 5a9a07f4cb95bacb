' Keeps variable groups consistent between the in-memory variable collections (gVariables,
' gVariablesShared) and the group combo column (index 2) of the two grids on frmMain. It also
' rebuilds and checks the ACR trigger list from its grid, writes rotating or protected backups of
' the configuration INI files, and appends user-defined variables to an INI file. Each group
' routine first changes the collections and then mirrors the change into every row's combo cell
' and into the column's list. RemoveVarGroups works through every name in colRemoveGroups and then
' empties it. Backups copy files from StartupDir\Config into numbered folders under the backup
' directory, and are always stored decrypted.
Imports System.Data.SqlClient
Imports MySql.Data.MySqlClient
Imports System.Text
Imports System.IO
Imports System.ServiceProcess
Imports System.Management
Imports System.ServiceModel
Imports Oracle.DataAccess.Client
Imports TalleTro.modManagerCommon.myDocument

Imports System.Drawing.Drawing2D

Partial Module modManagerCommon

    ''' <summary>
    ''' For each queued group, variables and grid rows that use it fall back to "DEFAULT", and the
    ''' name is dropped from every combo list. Any exception is swallowed here, so no error reaches
    ''' the user.
    ''' </summary>
    Friend Sub RemoveVarGroups()
        Try
            For Each sGroup As String In colRemoveGroups
                For Each varConfig In gVariables
                    If varConfig.varGroup = sGroup Then
                        varConfig.varGroup = "DEFAULT"
                    End If
                Next

                For Each drv As DataGridViewRow In frmMain.gridVariables.Rows
                    Dim cmbCell As DataGridViewComboBoxCell = drv.Cells(2)
                    Dim sTempValue As String = drv.Cells(2).Value
                    If (sTempValue & "").ToString = sGroup Then
                        ' The cell value is changed before the item is removed from the cell's
                        ' list, so the cell never holds a value that is missing from its own list,
                        ' which a DataGridViewComboBoxCell would reject when it is displayed.
                        drv.Cells(2).Value = "DEFAULT"
                    End If

                    cmbCell.Items.Remove(sGroup)
                Next

                ' The column's Items list is the template for new rows, so the group is removed
                ' there as well as from each existing cell.
                Dim cmbColumn As DataGridViewComboBoxColumn = frmMain.gridVariables.Columns(2)
                If cmbColumn.Items.Contains(sGroup) Then cmbColumn.Items.Remove(sGroup)

                cmbColumn = Nothing

                ' The shared-variable collection and grid get the same treatment as the regular
                ' ones.
                For Each varConfig In gVariablesShared
                    If varConfig.varGroup = sGroup Then
                        varConfig.varGroup = "DEFAULT"
                    End If
                Next

                For Each drv As DataGridViewRow In frmMain.gridSharedVariables.Rows
                    Dim cmbCell As DataGridViewComboBoxCell = drv.Cells(2)
                    Dim sTempValue As String = drv.Cells(2).Value
                    If (sTempValue & "").ToString = sGroup Then
                        drv.Cells(2).Value = "DEFAULT"
                    End If

                    cmbCell.Items.Remove(sGroup)
                Next

                Dim cmbColumn2 As DataGridViewComboBoxColumn = frmMain.gridSharedVariables.Columns(2)
                If cmbColumn2.Items.Contains(sGroup) Then cmbColumn2.Items.Remove(sGroup)
                cmbColumn2 = Nothing
            Next
            ' The queue is reset only after every group has gone through both collections and both
            ' grids; if an exception occurs first, this line is skipped.
            colRemoveGroups = New Collection
        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' Renames a group, or with bDelete moves its members to "DEFAULT". Example:
    ''' ("TEST","PROD",False) turns every TEST variable and cell into PROD, adds PROD to the combo
    ''' lists and drops TEST. ("TEST","",True) sends TEST members to DEFAULT and adds nothing. Even
    ''' with bDelete, a non-empty newGroup is still added to the lists.
    ''' </summary>
    Friend Sub UpdateVarGroups(ByVal oldGroup As String, ByVal newGroup As String, ByVal bDelete As Boolean)
        Try
            ' With identical names there is nothing to rename, and removing oldGroup later would
            ' also remove the name just kept.
            If oldGroup = newGroup Then Exit Sub

            For Each varConfig In gVariables
                If varConfig.varGroup = oldGroup Then
                    If bDelete = True Then
                        varConfig.varGroup = "DEFAULT"
                    Else
                        varConfig.varGroup = newGroup
                    End If
                End If
            Next

            For Each drv As DataGridViewRow In frmMain.gridVariables.Rows
                ' Rows whose first cell is Nothing or DBNull are skipped entirely, so their combo
                ' lists are left unchanged.
                If Not IsDBNull(drv.Cells(0).Value) And drv.Cells(0).Value IsNot Nothing Then
                    Dim cmbCell As DataGridViewComboBoxCell = drv.Cells(2)
                    If newGroup <> "" Then
                        If cmbCell.Items.Contains(newGroup) = False Then
                            ' newGroup is added to the cell's list before the cell may be set to
                            ' it, so the new value is always a valid item.
                            cmbCell.Items.Add(newGroup)
                        End If
                    End If

                    If drv.Cells(2).Value.ToString = oldGroup Then
                        If bDelete = True Then
                            drv.Cells(2).Value = "DEFAULT"
                        Else
                            drv.Cells(2).Value = newGroup
                        End If
                    End If

                    ' Runs for every processed row, so oldGroup disappears from all cell lists,
                    ' not only from the rows that used it.
                    cmbCell.Items.Remove(oldGroup)
                End If
            Next

            Dim cmbColumn As DataGridViewComboBoxColumn = frmMain.gridVariables.Columns(2)
            If newGroup <> "" Then
                If cmbColumn.Items.Contains(newGroup) = False Then
                    cmbColumn.Items.Add(newGroup)
                End If
            End If

            If cmbColumn.Items.Contains(oldGroup) = True Then cmbColumn.Items.Remove(oldGroup)
            cmbColumn = Nothing

            ' Same rename or delete applied to the shared variables and their grid.
            For Each varConfig In gVariablesShared
                If varConfig.varGroup = oldGroup Then
                    If bDelete = True Then
                        varConfig.varGroup = "DEFAULT"
                    Else
                        varConfig.varGroup = newGroup
                    End If
                End If
            Next

            For Each drv As DataGridViewRow In frmMain.gridSharedVariables.Rows
                If Not IsDBNull(drv.Cells(0).Value) And drv.Cells(0).Value IsNot Nothing Then
                    Dim cmbCell As DataGridViewComboBoxCell = drv.Cells(2)
                    If newGroup <> "" Then
                        If cmbCell.Items.Contains(newGroup) = False Then
                            cmbCell.Items.Add(newGroup)
                        End If
                    End If

                    If drv.Cells(2).Value.ToString = oldGroup Then
                        If bDelete = True Then
                            drv.Cells(2).Value = "DEFAULT"
                        Else
                            drv.Cells(2).Value = newGroup
                        End If
                    End If

                    cmbCell.Items.Remove(oldGroup)
                End If
            Next

            Dim cmbColumn2 As DataGridViewComboBoxColumn = frmMain.gridSharedVariables.Columns(2)
            If newGroup <> "" Then
                If cmbColumn2.Items.Contains(newGroup) = False Then
                    cmbColumn2.Items.Add(newGroup)
                End If
            End If

            If cmbColumn2.Items.Contains(oldGroup) = True Then cmbColumn2.Items.Remove(oldGroup)
            cmbColumn2 = Nothing

            ' The document is notified only after both collections and both grids are updated; an
            ' exception skips this call and shows the message instead.
            gDocument.Changed()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "UpdateVarGroups", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Rebuilds gACRlist from the grid and stops at the first duplicate trigger. When it returns
    ''' False, gACRlist holds only the rows read before the duplicate.
    ''' </summary>
    Friend Function CheckSaveACRtriggers() As Boolean
        Try
            gACRlist = New Collection

            For Each xrow As DataGridViewRow In frmMain.gridACR.Rows
                ' Rows with an empty or Nothing trigger are skipped and never added to the list.
                If xrow.Cells.Item("colACRtrigger").Value IsNot Nothing Then
                    If xrow.Cells.Item("colACRtrigger").Value.ToString <> "" Then
                        ' isACRtrigger returns True when the trigger is not yet in gACRlist, and
                        ' the comparison ignores case. Rows "abc" then "ABC" therefore flag the
                        ' second row.
                        If isACRtrigger(xrow.Cells.Item("colACRtrigger").Value.ToString) Then
                            Dim myACR As New clsACRlist
                            myACR.varTrigger = xrow.Cells.Item("colACRtrigger").Value.ToString & ""
                            ' Convert.ToString turns a Nothing description into an empty string.
                            myACR.varDescription = Convert.ToString(xrow.Cells.Item("colACRdescription").Value) & ""
                            gACRlist.Add(myACR)
                        Else
                            MessageBox.Show("Trigger [" & xrow.Cells.Item("colACRtrigger").Value.ToString & "] is already in the list!", "Attention", MessageBoxButtons.OK, MessageBoxIcon.Warning)

                            ' Opens Preferences, then Lists, then the ACR page, and puts the
                            ' offending row into edit mode so the user can correct it.
                            frmMain.navMain.SelectedPage = frmMain.navPrefs
                            frmMain.navPrefsMain.SelectedPage = frmMain.navPrefsLists
                            frmMain.navPrefsListsSub.SelectedPage = frmMain.navListACR
                            frmMain.gridACR.Focus()
                            frmMain.gridACR.ClearSelection()
                            xrow.Selected = True
                            frmMain.gridACR.BeginEdit(False)
                            Return False
                        End If
                    End If
                End If
            Next

            Return True
        Catch ex As Exception
            MessageBox.Show(ex.Message, "CheckSaveACRtriggers", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Returns True when the trigger is new. The check upper-cases both sides and compares them
    ''' against every entry collected so far.
    ''' </summary>
    Private Function isACRtrigger(ByVal strTrigger As String) As Boolean
        Dim myACR As New clsACRlist

        For Each myACR In gACRlist
            If myACR.varTrigger.ToUpper = strTrigger.ToUpper Then
                Return False
            End If
        Next

        Return True
    End Function

    ''' <summary>
    ''' bProtect writes into the first free folder P01 to P50. Otherwise it shifts the numbered
    ''' folders up by one and writes into 01. strDescription becomes the first line of the folder's
    ''' info file.
    ''' </summary>
    Friend Sub DoAutoBackup(bProtect As Boolean, Optional strDescription As String = "")
        Dim strPath As String = ""
        Dim strDir As String = ""   'xDir - old, strDir - new

        MainCursorBusy()

        Try
            strPath = frmMain.txtBackupDirectory.Text
            strDir = ""
            Dim strXdir As String = ""

            frmMessage.lbMessage.Text = "Making Auto-backup....."
            frmMessage.Show()
            frmMessage.Refresh()

            ' A trailing backslash is stripped because every path below adds its own separator.
            If Microsoft.VisualBasic.Right(strPath, 1) = "\" Then strPath = Microsoft.VisualBasic.Left(strPath, Len(strPath) - 1)

            ' Check if folder exists
            If DirectoryExists(strPath) = False Then Directory.CreateDirectory(strPath)

            If Not bProtect Then
                ' Make folders for backup (XX)
                ' Xxxx folders --- 01, 02, 03 .... XX
                For i As Integer = 1 To Integer.Parse(frmMain.cmbAutoBackup.Text)
                    strDir = i.ToString.PadLeft(2, "0")
                    ' Check if folder exists
                    If Not DirectoryExists(strPath & "\" & strDir) Then
                        Directory.CreateDirectory(strPath & "\" & strDir)
                    End If
                Next

                ' Runs from the highest slot downward so each folder is emptied before it receives
                ' the one below. With 3 slots: 02 goes to 03, replacing 03's files, then 01 goes
                ' to 02, leaving 01 free. With 1 slot the loop does not run and 01 is simply
                ' overwritten.
                For i As Integer = Integer.Parse(frmMain.cmbAutoBackup.Text) - 1 To 1 Step -1
                    frmMessage.lbMessage.Text = "Making Auto-backup (" & i.ToString & ")....."

                    strDir = i.ToString.PadLeft(2, "0")
                    strXdir = (i + 1).ToString.PadLeft(2, "0")

                    'delete old info, config.ini1.ini, config.ini2.ini, onfig.shared.ini, 02 info
                    If FileExists(strPath & "\" & strDir & "\" & gInfo.ConfigIni & "1.INI") Then

                        For x As Integer = 1 To gInfo.NumDaemons
                            ' The target file is deleted even when the source has no file for this
                            ' daemon, so no stale file from an older backup survives in the higher
                            ' slot.
                            If FileExists(strPath & "\" & strXdir & "\" & gInfo.ConfigIni & x.ToString + ".ini") Then File.Delete(strPath & "\" & strXdir & "\" & gInfo.ConfigIni & x.ToString + ".ini")

                            If FileExists(strPath & "\" & strDir & "\" & gInfo.ConfigIni & x.ToString + ".ini") Then
                                _FileMove(strPath & "\" & strDir & "\" & gInfo.ConfigIni & x.ToString + ".ini", strPath & "\" & strXdir & "\" & gInfo.ConfigIni & x.ToString + ".ini", True)
                                ' Moved files are decrypted, so older slots are stored in plain
                                ' form too.
                                If isEncrypted(strPath & "\" & strXdir & "\" & gInfo.ConfigIni & x.ToString + ".ini") Then
                                    DecryptFile(strPath & "\" & strXdir & "\" & gInfo.ConfigIni & x.ToString + ".ini")
                                End If
                            End If
                        Next

                        If FileExists(strPath & "\" & strXdir & "\" & gInfo.SharedIni) Then
                            File.Delete(strPath & "\" & strXdir & "\" & gInfo.SharedIni)
                        End If

                        If FileExists(strPath & "\" & strDir & "\" & gInfo.SharedIni) Then
                            _FileMove(strPath & "\" & strDir & "\" & gInfo.SharedIni, strPath & "\" & strXdir & "\" & gInfo.SharedIni, True)
                            If isEncrypted(strPath & "\" & strXdir & "\" & gInfo.SharedIni) Then
                                DecryptFile(strPath & "\" & strXdir & "\" & gInfo.SharedIni)
                            End If
                        End If

                        If FileExists(strPath & "\" & strXdir & "\" & "info") Then
                            File.Delete(strPath & "\" & strXdir & "\" & "info")
                        End If

                        If FileExists(strPath & "\" & strDir & "\" & "info") Then
                            _FileMove(strPath & "\" & strDir & "\" & "info", strPath & "\" & strXdir & "\" & "info", True)
                        End If
                    End If
                Next
            Else
                ' The first missing P folder is created and used. Existing protected backups are
                ' never overwritten or rotated.
                For x As Integer = 1 To 50
                    strDir = "P" & x.ToString.PadLeft(2, "0")
                    If Not DirectoryExists(strPath & "\" & strDir) Then
                        Directory.CreateDirectory(strPath & "\" & strDir)
                        ' The jump skips the assignment of "01" so that strDir keeps the protected
                        ' folder name.
                        GoTo nextStep
                    End If
                Next
                MessageBox.Show("There are 50 protected backups!" + Constants.vbCrLf + Constants.vbCrLf + "Please delete some before making a new protected backup!", "Max Protected Backup's Reached", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                MessageHide(True)
                MainCursorDefault()
                Exit Sub
            End If

            ' Rotating backups always write into slot 01, which the loop above has freed.
            strDir = "01"
nextStep:
            ' Backup config files  
            For x As Integer = 1 To gInfo.NumDaemons
                ' Daemon config files are numbered from 1 to NumDaemons; daemons without a file
                ' are skipped.
                If FileExists(gInfo.StartupDir & "\" & "Config\" & gInfo.ConfigIni & x.ToString + ".ini") Then
                    _FileCopy(gInfo.StartupDir & "\" & "Config\" & gInfo.ConfigIni & x.ToString + ".ini", strPath & "\" & strDir & "\" & gInfo.ConfigIni & x.ToString + ".ini", True)
                    If isEncrypted(strPath & "\" & strDir & "\" & gInfo.ConfigIni & x.ToString + ".ini") Then
                        DecryptFile(strPath & "\" & strDir & "\" & gInfo.ConfigIni & x.ToString + ".ini")
                    End If
                End If
            Next

            If FileExists(gInfo.StartupDir & "\" & "Config\" & gInfo.SharedIni) Then
                _FileCopy(gInfo.StartupDir & "\" & "Config\" & gInfo.SharedIni, strPath & "\" & strDir & "\" & gInfo.SharedIni, True)
                If isEncrypted(strPath & "\" & strDir & "\" & gInfo.SharedIni) Then
                    DecryptFile(strPath & "\" & strDir & "\" & gInfo.SharedIni)
                End If
            End If

            'Write Info file for Auto backup
            Using file As New StreamWriter(strPath & "\" & strDir & "\info", False, System.Text.Encoding.Default)
                file.WriteLine(strDescription)
                ' The second line is the save time: two-digit day, abbreviated month name,
                ' four-digit year and 24-hour time.
                file.WriteLine(Now().ToString("dd-MMM-yyyy HH:mm:ss"))
            End Using
        Catch ex As Exception
            MessageBox.Show(ex.Message, "DoAutoBackup", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            ' Runs on every path, including the early exit when all protected slots are full, so
            ' the message form and the busy cursor never stay up.
            MessageHide(True)
            MainCursorDefault()
        End Try
    End Sub

    ''' <summary>
    ''' Appends variables not already in strFilename under a new [CONFIGURATION] header. The file
    ''' keeps its encryption state. An empty collection leaves the file untouched.
    ''' </summary>
    Private Sub SaveVar2Ini(ByVal strFilename As String, ByRef myVariables As Collection)
        Dim tempFile As String = Path.GetTempFileName()
        Dim strAddText As String = ""
        Dim bEnc As Boolean
        Dim VariableFileArray() As String

        Try
            If myVariables.Count > 0 Then
                If Not FileExists(strFilename) Then
                    ' A missing file is created holding just a ";" comment line, so the encryption
                    ' check and the copy have a file to read.
                    File.AppendAllText(strFilename, ";" + Constants.vbCrLf)
                End If

                bEnc = False

                If isEncrypted(strFilename) Then
                    File.WriteAllText(tempFile, _
                        GetDecrypted(strFilename), Encoding.Default)
                    bEnc = True
                Else
                    _FileCopy(strFilename, tempFile, True)
                End If

                ' The lines are read before anything is appended, so VariableExists checks only
                ' the file's original contents.
                VariableFileArray = File.ReadAllLines(tempFile, System.Text.Encoding.Default)

                Using file As New StreamWriter(tempFile, True, System.Text.Encoding.Default)
                    ' The header is appended on every call with a non-empty collection, even if no
                    ' variable line follows.
                    file.WriteLine("")
                    file.WriteLine("[CONFIGURATION]")

                    For Each varConfig As clsVariable In myVariables
                        'Not on ShareVar.ini or config.ini1.ini
                        If Not VariableExists(VariableFileArray, varConfig.varName) Then
                            ' Fields are joined with MASTER_SEP_2 in this order: name, value,
                            ' group, read-only flag as an integer, description, and last update as
                            ' dd-MM-yyyy HH:mm:ss.
                            strAddText = "UserDefinedVariable=" & varConfig.varName & MASTER_SEP_2 & _
                                varConfig.varValue & MASTER_SEP_2 & _
                                varConfig.varGroup & MASTER_SEP_2 & _
                                CInt(varConfig.varReadOnly) & MASTER_SEP_2 & _
                                varConfig.varDescription & MASTER_SEP_2 & _
                                Format(varConfig.varLastUpdate, "dd-MM-yyyy HH:mm:ss")
                            file.WriteLine(strAddText)
                        End If
                    Next
                End Using

                ' The edited copy is encrypted again only if the original was encrypted, and then
                ' copied over it.
                If bEnc = True Then EncryptFile(tempFile)
                _FileCopy(tempFile, strFilename, True)
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, "SaveVar2Ini", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Finally
            ' The temp file comes from GetTempFileName, which creates it at the start, so it is
            ' deleted here even when nothing was written.
            If FileExists(tempFile) Then File.Delete(tempFile)
        End Try
    End Sub
End Module
