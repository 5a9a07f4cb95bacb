' Prepares the manager's state before a configuration reload, migrates configuration from an older
' installation, and exports a DataSet to an Excel workbook. PreReload loads pairing, triggers,
' plugins and the command list, then calls CheckUpgrade, then loads the pooling file. CheckUpgrade
' imports each old instance file by setting the globals dInstance and gInifile before each Reload
' and MainSave, so those globals and gWorkflows are shared state that later code reads. A registry
' value named Upgrade, written on every exit from CheckUpgrade, keeps an unforced migration from
' being offered more than once.
Imports System.Math
Imports System.Data.SqlClient
Imports ActiproSoftware.SyntaxEditor
Imports System.ServiceProcess
Imports System.Text
Imports System.ServiceModel
Imports wcfRemoteControl
Imports System.IO
Imports OfficeOpenXml
Imports System.ComponentModel
Imports System.Text.RegularExpressions
Imports MindFusion.Common
Imports Krypton.Docking
Imports Krypton.Toolkit

Partial Module modManagerCommon

    ''' <summary>
    ''' Turns separator records into collapsible groups and attaches pending records to them, then
    ''' clears header links that no subgroup owns and replaces every 10-character header index with
    ''' a generated one. Any parse failure or other error ends the whole pass and is reported in a
    ''' message box.
    ''' </summary>
    Private Sub PrepareWorkflows()
        Try
            ' visually group functions
            Dim maxIndex As Integer = -1
            ' Holds the group index of the most recent separator seen, so that records marked "-2"
            ' join the group that precedes them in list order.
            Dim mainIndex As Integer = -1
            For Each record As clsWorkflow In gWorkflows
                If record.isShared Then Continue For
                ' GroupIndex is text, so a non-numeric value on an existing group makes
                ' Integer.Parse throw and stops the preparation.
                If record.Enabled = enumEnabled.eGroup AndAlso Integer.Parse(record.GroupIndex) > maxIndex Then
                    maxIndex = Integer.Parse(record.GroupIndex)
                End If
            Next
            ' New groups are numbered after the highest existing one, for example existing groups
            ' 0 and 3 give the first converted separator index 4 and the next one 5.
            maxIndex += 1
            ' Unlike the scan above, this pass also visits shared records.
            For Each record As clsWorkflow In gWorkflows
                If record.Enabled = enumEnabled.eSeparator Then
                    record.Enabled = enumEnabled.eGroup
                    record.GroupIndex = maxIndex.ToString
                    record.colorInfo = record.ScriptInfo
                    record.isExpanded = False
                    mainIndex = maxIndex
                    maxIndex += 1
                ElseIf record.GroupIndex = "-2" And record.Enabled <> enumEnabled.eSeparator Then
                    If mainIndex <> -1 Then
                        record.GroupIndex = mainIndex.ToString
                    Else
                        record.GroupIndex = "-1"
                    End If
                ElseIf record.GroupIndex = "-2" Then
                    record.GroupIndex = "-1"
                End If
            Next

            ' to be sure certain functions are visually grouped
            For Each record As clsWorkflow In gWorkflows
                ' Subgroup records are skipped here because they define the header indexes that
                ' other records point to.
                If record.HeaderIndex <> "" And record.Enabled <> enumEnabled.eSubgroup Then
                    If Not CheckHeader(record.HeaderIndex) Then
                        record.HeaderIndex = ""
                    End If
                End If
            Next

            ' Repeats full passes until one finds no 10-character header index, so the loop keeps
            ' running while any newly generated index is also 10 characters long.
            Dim bdone As Boolean = False
            Do While Not bdone
                bdone = True
                For Each record As clsWorkflow In gWorkflows
                    If record.HeaderIndex.Length = 10 Then
                        bdone = False

                        Dim sOldIndex As String = record.HeaderIndex
                        ' Every record that shares the old index is moved to the same new index,
                        ' so the records linked by that header stay together.
                        Dim sNewIndex As String = GenerateUniqueIndex()
                        For Each function1 As clsWorkflow In gWorkflows
                            If function1.HeaderIndex = sOldIndex Then
                                function1.HeaderIndex = sNewIndex
                            End If
                        Next
                    End If
                Next
            Loop
        Catch ex As Exception
            MessageBox.Show(ex.Message, "PrepareWorkflows", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    ''' <summary>
    ''' Returns True only when some subgroup record carries the given header index; an empty list or
    ''' any error while scanning gives False.
    ''' </summary>
    Private Function CheckHeader(headerIndex As String) As Boolean
        Try
            For Each workflow1 As clsWorkflow In gWorkflows
                If workflow1.HeaderIndex = headerIndex And workflow1.Enabled = enumEnabled.eSubgroup Then
                    Return True
                End If
            Next
        Catch
            'skip item
        End Try
        Return False
    End Function
    ''' <summary>
    ''' Runs the load steps that must come before a reload; bQuick only skips defaulting the log
    ''' directory.
    ''' </summary>
    Friend Sub PreReload(Optional ByVal bQuick As Boolean = False)
        Try
            ' Any exception in the steps below is shown in a message box and skips every later
            ' step, including the pooling load.
            Call LoadPairingFromRegistry(False)

            If bQuick = False Then
                ' An unset log directory falls back to a Logging folder under the program folder,
                ' but only when that folder already exists.
                If gConfiguration.LogDirectory = "" Then
                    If DirectoryExists(Application.StartupPath & "\Logging") Then
                        gConfiguration.LogDirectory = Application.StartupPath & "\Logging"
                    End If
                End If
            End If

            If gStartup = False Then
                frmSplash.lblInit.Text = ".....loading triggers [internal]"
                frmSplash.lblInit.Refresh()
            End If
            LoadTriggers() ' don't change order

            If gStartup = False Then
                frmSplash.lblInit.Text = ".....loading plugins [internal]"
                frmSplash.lblInit.Refresh()
            End If
            LoadPlugins()  ' don't change order

            Call InitCommandlist()

            ' An unforced call, so the migration prompt appears only while the registry Upgrade
            ' value is not "1".
            Call CheckUpgrade(False)

            ' A remote connection to a host other than localhost reads the shared file from the
            ' remote configuration folder; otherwise the local Config folder is used.
            If gRemoteConnected And frmMain.lRemoteServer <> "localhost" Then
                Call LoadPooling(gInfo.StartupDir & "\" & GetConfigRemote(False) & "\" & gInfo.SharedIni)
            Else
                Call LoadPooling(gInfo.StartupDir & "\Config\" & gInfo.SharedIni)
            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message, "PreReload", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    ''' <summary>
    ''' Imports the old per-instance and shared configuration files from a chosen folder, copies
    ''' data files and rewrites some registry settings, then reloads and closes the main form.
    ''' bForce skips the registry check and the confirmation, and bSilent also skips the folder
    ''' dialog and uses the program folder.
    ''' </summary>
    Friend Sub CheckUpgrade(ByVal bForce As Boolean, Optional ByVal bSilent As Boolean = False)
        Try
            ' Returning here still runs the Finally block, so the Upgrade value is set to "1" and
            ' gStartup cleared even when no migration is possible.
            If FileExists(Application.StartupPath & "\" & gInfo.ServiceName & ".exe") = False Then
                Return
            End If

            Dim bUpgrade As Boolean = True
            Dim Upgrade As Object = Nothing
            If bForce = False Then
                Try
                    ' A missing key leaves regKey as Nothing and the read throws; the empty Catch
                    ' then leaves bUpgrade True, so the migration is offered.
                    Using regKey As Microsoft.Win32.RegistryKey = My.Computer.Registry.LocalMachine.OpenSubKey("Software\" & gInfo.Company & "\" & gInfo.ProductNameShort, False)
                        Upgrade = regKey.GetValue("Upgrade")
                    End Using
                Catch ex As Exception
                End Try
                If Upgrade IsNot Nothing Then
                    If Upgrade.ToString = "1" Then
                        bUpgrade = False
                    End If
                End If
            End If

            If bUpgrade = True Then
                Dim sIniPrefix As String = ""
                Dim sIniShared As String = ""
                Dim sMessage As String = ""
                sIniPrefix = "scap" & "4d"
                sIniShared = "scap" & "4shared.ini"
                sMessage = "Are you upgrading from Agent v4?"
                Dim bContinue As Boolean = False
                If bSilent Then
                    bContinue = True
                ElseIf bForce Then
                    bContinue = True
                ElseIf MessageBox.Show(frmSplash, sMessage & vbCrLf & vbCrLf & "If you are not sure, click [No]!", "Upgrade", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                    bContinue = True
                End If

                If bContinue Then
' The folder dialog, the abort question and the "try again" answer below all jump back here to
' start the folder choice over.
REDO:
                    Dim dir As String = Application.StartupPath

                    Dim bNotFound As Boolean = True
                    If Not bSilent Then
                        Using newDialog As New FolderBrowserDialog
                            With newDialog
                                .Description = "Select previous version installation folder."
                                .ShowNewFolderButton = False
                                .SelectedPath = gInfo.StartupDir
                                If .ShowDialog(frmSplash) = DialogResult.OK Then
                                    dir = .SelectedPath
                                ElseIf Not bSilent Then
                                    If MessageBox.Show(frmSplash, "Do you want to abort the upgrade?", "Upgrade", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                                        Return
                                    Else
                                        GoTo REDO
                                    End If
                                Else
                                    GoTo REDO
                                End If
                            End With
                        End Using
                    End If

                    bNotFound = True
                    ' A folder chosen inside Config is cut back to its parent; the greedy match
                    ' cuts at the last "\Config", for example "C:\App\Config\Old" becomes
                    ' "C:\App", and a name without a backslash before Config is left unchanged.
                    If dir.Contains("Config") Then
                        dir = Regex.Replace(dir, "^(.+)\\Config.*", "$1")
                    End If

                    ' This loop only finds whether any old instance file exists; the inner loop
                    ' imports all of them and Exit For ends the search, so the import runs once.
                    For i As Integer = 1 To gInfo.NumDaemons
                        If FileExists(dir & "\Config\" & sIniPrefix & i.ToString & ".ini") Then
                            MainCursorBusy()
                            bNotFound = False

                            Try
                                frmMessage.lbMessage.Text = "Importing configuration....."
                                frmMessage.Show()
                                frmMessage.Refresh()

                                For ii As Integer = 1 To gInfo.NumDaemons
                                    If FileExists(dir & "\Config\" & sIniPrefix & ii.ToString & ".ini") Then
                                        ' Each old file is decrypted, its old prefix text is
                                        ' replaced with the new one, and it is written under the
                                        ' new service name with the same instance number.
                                        Dim sContent As String = GetDecrypted(dir & "\Config\" & sIniPrefix & ii.ToString & ".ini")
                                        sContent = Replace(sContent, "scap4d", "quavinor")

                                        File.WriteAllText(gInfo.StartupDir & "\Config\" & gInfo.ServiceName & ii.ToString & ".ini", sContent, Encoding.[Default])

                                        ' Reload reads the file named by gInifile for instance
                                        ' dInstance, so both globals must be set first; MainSave
                                        ' then writes the instance back.
                                        dInstance = ii.ToString
                                        gInifile = gInfo.StartupDir & "\Config\" & gInfo.ServiceName & ii.ToString & ".ini"
                                        Reload(True)
                                        MainSave(True, True, False, True, False) ' because encryption might have changed
                                    End If
                                Next
                                If FileExists(dir & "\Config\" & sIniShared) Then
                                    Dim sContent As String = GetDecrypted(dir & "\Config\" & sIniShared)
                                    sContent = Replace(sContent, "scap4d", "quavinor")

                                    File.WriteAllText(gInfo.StartupDir & "\Config\" & gInfo.SharedIni, sContent, Encoding.[Default])
                                End If

                                ' Data files are copied only when the chosen folder differs from
                                ' the program folder.
                                If Not dir = gInfo.StartupDir Then
                                    If FileExists(dir & "\accounts.dat") Then
                                        _FileCopy(dir & "\accounts.dat", gInfo.StartupDir & "\accounts.dat", True)
                                    End If
                                    If FileExists(dir & "\servers.dat") Then
                                        _FileCopy(dir & "\servers.dat", gInfo.StartupDir & "\servers.dat", True)
                                    End If
                                    If FileExists(dir & "\ActiveDirectoryContact.Config") Then
                                        _FileCopy(dir & "\ActiveDirectoryContact.Config", gInfo.StartupDir & "\ActiveDirectoryContact.Config", True)
                                    End If
                                    If FileExists(dir & "\ActiveDirectoryEdit.Config") Then
                                        _FileCopy(dir & "\ActiveDirectoryEdit.Config", gInfo.StartupDir & "\ActiveDirectoryEdit.Config", True)
                                    End If
                                End If

                                ' Each registry value is read and written back as a string at the
                                ' same key in its own Try, so a missing key skips only that value.
                                Try
                                    Using regKey As Microsoft.Win32.RegistryKey = My.Computer.Registry.LocalMachine.OpenSubKey("Software\" & gInfo.Company & "\" & gInfo.ProductNameShort & "\Manager", False)
                                        Upgrade = regKey.GetValue("AccessControl")
                                    End Using
                                    If Upgrade IsNot Nothing Then
                                        My.Computer.Registry.SetValue("HKEY_LOCAL_MACHINE\Software\" & gInfo.Company & "\" & gInfo.ProductNameShort & "\Manager", "AccessControl", Upgrade.ToString)
                                    End If
                                Catch ex As Exception
                                End Try
                                Try
                                    Using regKey As Microsoft.Win32.RegistryKey = My.Computer.Registry.LocalMachine.OpenSubKey("Software\" & gInfo.Company & "\" & gInfo.ProductNameShort & "\Manager", False)
                                        Upgrade = regKey.GetValue("AdminPassword")
                                    End Using
                                    If Upgrade IsNot Nothing Then
                                        My.Computer.Registry.SetValue("HKEY_LOCAL_MACHINE\Software\" & gInfo.Company & "\" & gInfo.ProductNameShort & "\Manager", "AdminPassword", Upgrade.ToString)
                                    End If
                                Catch ex As Exception
                                End Try

                                Try
                                    Using regKey As Microsoft.Win32.RegistryKey = My.Computer.Registry.LocalMachine.OpenSubKey("Software\" & gInfo.Company & "\" & gInfo.ProductNameShort & "\RemoteControl", False)
                                        Upgrade = regKey.GetValue("Port")
                                    End Using
                                    If Upgrade IsNot Nothing Then
                                        My.Computer.Registry.SetValue("HKEY_LOCAL_MACHINE\Software\" & gInfo.Company & "\" & gInfo.ProductNameShort & "\RemoteControl", "Port", Upgrade.ToString)
                                    End If
                                Catch ex As Exception
                                End Try
                                Try
                                    Using regKey As Microsoft.Win32.RegistryKey = My.Computer.Registry.LocalMachine.OpenSubKey("Software\" & gInfo.Company & "\" & gInfo.ProductNameShort & "\RemoteControl", False)
                                        Upgrade = regKey.GetValue("SecureChannel")
                                    End Using
                                    If Upgrade IsNot Nothing Then
                                        My.Computer.Registry.SetValue("HKEY_LOCAL_MACHINE\Software\" & gInfo.Company & "\" & gInfo.ProductNameShort & "\RemoteControl", "SecureChannel", Upgrade.ToString)
                                    End If
                                Catch ex As Exception
                                End Try

                                ' Moves the old files into Config\Old, so a later run on the same
                                ' folder finds nothing to import.
                                Call UpgradeSaveConfig(dir)
                                If Not bSilent Then MessageBox.Show(frmSplash, "Upgrade complete." & vbCrLf & vbCrLf & "Old configuration is saved in ""...\Config\Old""", "Upgrade", MessageBoxButtons.OK, MessageBoxIcon.Information)
                            Catch ex As Exception
                                MessageBox.Show(frmSplash, ex.Message, "ERROR Upgrade", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                            Finally
                                MessageHide(True)
                                MainCursorDefault()
                            End Try

                            ' After the import, instance 1 is reloaded and gInifile is pointed at
                            ' the shared file before the final save, leaving those globals at
                            ' these values.
                            CheckUpdateConfiguration("-1", gInfo.StartupDir & "\Config\" & gInfo.SharedIni, True)
                            dInstance = "1"
                            gInifile = gInfo.StartupDir & "\Config\" & gInfo.ServiceName & dInstance & ".ini"
                            Reload(True)
                            gInifile = gInfo.StartupDir & "\Config\" & gInfo.SharedIni
                            MainSave(True, True, True, True, False) ' because encryption might have changed
                            Exit For
                        End If
                    Next

                    ' In silent mode a missing configuration ends without a retry question.
                    If bNotFound Then
                        If Not bSilent Then
                            If MessageBox.Show(frmSplash, "No old configuration files were found! Nothing upgraded!" & vbCrLf & vbCrLf & "Do you want to try again?", "Upgrade", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then
                                GoTo REDO
                            End If
                        End If
                    Else
                        ' After a successful import the shutdown notice is shown even in silent
                        ' mode, and the main form is closed.
                        MessageBox.Show(frmSplash, "The Configuration Manager will now shutdown...", "Shutdown", MessageBoxButtons.OK, MessageBoxIcon.Information)
                        frmMain.Close()
                    End If
                End If
            End If
        Catch ex As Exception
            frmMessage.Close()
            MessageBox.Show(ex.Message, "Upgrade", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Finally
            ' Runs on every exit path, including errors and an abort, which is what stops later
            ' unforced calls from asking again.
            My.Computer.Registry.SetValue("HKEY_LOCAL_MACHINE\Software\" & gInfo.Company & "\" & gInfo.ProductNameShort, "Upgrade", "1")
            gStartup = False
        End Try
    End Sub

    ''' <summary>
    ''' Copies each old instance file and the old shared file into Config\Old, overwriting earlier
    ''' copies, and deletes the originals. Errors are shown in a message box, and the Finally block
    ''' hides the progress message and restores the cursor either way.
    ''' </summary>
    Private Sub UpgradeSaveConfig(ByVal strDir As String)
        Try
            Dim sIniPrefix As String = ""
            Dim sIniShared As String = ""
            sIniPrefix = "scap" & "4d"
            sIniShared = "scap" & "4shared.ini"

            frmMessage.lbMessage.Text = "Saving configuration....."
            frmMessage.Show()
            frmMessage.Refresh()

            ' The Old folder has to exist before the copies below can write into it.
            If DirectoryExists(strDir & "\Config\Old") = False Then IO.Directory.CreateDirectory(strDir & "\Config\Old")
            For i As Integer = 1 To gInfo.NumDaemons
                If FileExists(strDir & "\Config\" & sIniPrefix & i.ToString & ".ini") Then
                    _FileCopy(strDir & "\Config\" & sIniPrefix & i.ToString & ".ini", strDir & "\Config\Old\" & sIniPrefix & i.ToString & ".ini", True)
                    File.Delete(strDir & "\Config\" & sIniPrefix & i.ToString & ".ini")
                End If
            Next
            If FileExists(strDir & "\Config\" & sIniShared) Then
                _FileCopy(strDir & "\Config\" & sIniShared, strDir & "\Config\Old\" & sIniShared, True)
                File.Delete(strDir & "\Config\" & sIniShared)
            End If
        Catch ex As Exception
            MessageBox.Show(frmSplash, ex.Message, "ERROR Saving Configuration", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        Finally
            MessageHide(True)
            MainCursorDefault()
        End Try
    End Sub

    ''' <summary>
    ''' Writes the first table of dsData to a single worksheet, with a Recnum column first and every
    ''' value stored as trimmed text. For example two columns and two rows give "Recnum" and the
    ''' column names in row 1, and "1" and "2" in column A of rows 2 and 3.
    ''' </summary>
    Friend Sub Output2Spreadsheet(ByVal dsData As DataSet, ByVal strExcelFile As String)
        Try
            ' An existing file is deleted so the package starts from an empty workbook and the
            ' sheet name cannot clash with an existing sheet.
            If FileExists(strExcelFile) = True Then
                File.Delete(strExcelFile)
            End If

            Using pExcel As New ExcelPackage(New System.IO.FileInfo(strExcelFile))
                Dim pSheet As ExcelWorksheet = pExcel.Workbook.Worksheets.Add("Sheet1")
                Dim vLine As String
                Dim c As Integer = 1
                Dim r As Integer = 1
                pSheet.Cells(r, c).Value = "Recnum"
                c += 1
                ' Data starts on row 2 because row 1 holds the headers, and the header loop starts
                ' at column 2 after Recnum.
                r += 1

                'push column headers
                For Each col As DataColumn In dsData.Tables(0).Columns
                    pSheet.Cells(1, c).Value = col.ColumnName
                    c += 1
                Next

                'push rows
                For Each row As DataRow In dsData.Tables(0).Rows
                    c = 1
                    ' The record number is the sheet row minus one, so the first data row is
                    ' numbered 1.
                    pSheet.Cells(r, c).Value = (r - 1).ToString
                    c += 1

                    For Each col As DataColumn In dsData.Tables(0).Columns
                        ' A database null is not Nothing, so it reaches ToString and becomes an
                        ' empty cell.
                        If row.Item(col.ColumnName) IsNot Nothing Then
                            vLine = row.Item(col.ColumnName).ToString
                        Else
                            vLine = ""
                        End If

                        pSheet.Cells(r, c).Value = (vLine.Trim)
                        c += 1
                    Next
                    r += 1
                    ' Lets the UI process messages after each row so a long export does not freeze
                    ' the window.
                    MainDoEvents()
                Next
                pExcel.Save()
            End Using
            Dim lRecCount As Integer = 0
            ' The count comes from the table rows, not from the rows written, and is shown only
            ' after the save succeeds.
            lRecCount = dsData.Tables(0).Rows.Count
            MessageBox.Show(lRecCount.ToString & " records exported to " & strExcelFile, "Export to Excel", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error Output2Excel", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

End Module
