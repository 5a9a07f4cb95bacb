' Fills the main form's preference grids from the global collections (variables, shared variables,
' variable groups, ACR triggers, validation exceptions and credentials), and rebuilds those
' collections or the configuration string from the grids before saving. Each Load routine clears a
' bound DataTable and adds one row per collection item. Each CheckSave function walks the
' DataGridView rows and checks for duplicates; on a clash it switches the navigation to the
' matching preferences page. Variable groups tie the routines together: isVarGroup looks names up
' in gVarGroups, LoadUserVariables adds any group a variable names that is missing, and
' LoadVariableGroups then refreshes the group grid. GetDBinfo separately flattens a database
' preset into one separator-joined string, and every routine reports exceptions in a message box
' titled with its own name.
#Region "Imports"

Imports System.Management
Imports System.Xml
Imports System.Security.Cryptography
Imports System.Xml.Serialization
Imports TalleTro.modCommonAll
Imports TalleTro.modDatabaseObjects
Imports TalleTro.modDatabaseLibrary
Imports TalleTro.modManagerCommon


Imports WcfRemoteControl
Imports System.ServiceModel

#End Region

Partial Module modManagerCommon

    ''' <summary>
    ''' Resets the message form's progress bar to empty, hidden and block style so the next display
    ''' starts clean, then hides the form only if it is visible, passing bClose on to myHide.
    ''' </summary>
    Public Sub MessageHide(Optional ByVal bClose As Boolean = True)

        frmMessage.pbMain.Value = 0
        frmMessage.pbMain.Visible = False
        frmMessage.pbMain.Style = ProgressBarStyle.Blocks
        If frmMessage.Visible = True Then frmMessage.myHide(bClose)

    End Sub

    ''' <summary>
    ''' Flattens a database preset into one string: a driver tag followed by that driver's fields,
    ''' all joined by MASTER_SEP_7. Field order and count differ per driver, so any reader must
    ''' branch on the tag before splitting. A driver not listed below yields an empty string.
    ''' </summary>
    Friend Function GetDBinfo(ByVal myPreset As clsDBpreset) As String

        Try

            Dim resp As String = ""

            Select Case myPreset.dbDriver

                Case DatabaseDriver.dbOdbc

                    resp += "ODBC" + MASTER_SEP_7
                    resp += myPreset.dbDSN + MASTER_SEP_7
                    resp += myPreset.dbUID + MASTER_SEP_7
                    resp += myPreset.dbPWD + MASTER_SEP_7
                    resp += myPreset.dbDB

                Case DatabaseDriver.dbSQLserver

                    resp += "SQLSERVER" + MASTER_SEP_7
                    resp += myPreset.dbServer + MASTER_SEP_7
                    resp += myPreset.dbUID + MASTER_SEP_7
                    resp += myPreset.dbPWD + MASTER_SEP_7
                    resp += myPreset.dbDB + MASTER_SEP_7
                    ' Booleans are written as "1" or "0". A SQL Server preset with logon identity
                    ' on and persist security info off gives tag, server, user, password,
                    ' database, "1", "0": seven separated fields.
                    If myPreset.dbUseLogonIdentity = True Then resp += "1" + MASTER_SEP_7 Else resp += "0" + MASTER_SEP_7
                    If myPreset.dbPersistSecurityInfo = True Then resp += "1" Else resp += "0"

                ' ORACLEMS ends at the password with no trailing flag, unlike the OLEDB and ODP
                ' Oracle cases, so it has four fields.
                Case DatabaseDriver.dbOracleMS
                    resp += "ORACLEMS" + MASTER_SEP_7
                    resp += myPreset.dbDB + MASTER_SEP_7
                    resp += myPreset.dbUID + MASTER_SEP_7
                    resp += myPreset.dbPWD

                Case DatabaseDriver.dbOracleOLEDB

                    resp += "ORACLE" + MASTER_SEP_7
                    resp += myPreset.dbDB + MASTER_SEP_7
                    resp += myPreset.dbUID + MASTER_SEP_7
                    resp += myPreset.dbPWD + MASTER_SEP_7
                    If myPreset.dbTrustedConnection = True Then resp += "1" Else resp += "0"

                Case DatabaseDriver.dbOracle

                    resp += "ORACLEODP" + MASTER_SEP_7
                    resp += myPreset.dbDB + MASTER_SEP_7
                    resp += myPreset.dbUID + MASTER_SEP_7
                    resp += myPreset.dbPWD + MASTER_SEP_7
                    If myPreset.dbPersistSecurityInfo = True Then resp += "1" Else resp += "0"

                Case DatabaseDriver.dbMYSQL

                    resp += "MYSQL" + MASTER_SEP_7
                    resp += myPreset.dbServer + MASTER_SEP_7
                    resp += myPreset.dbUID + MASTER_SEP_7
                    resp += myPreset.dbPWD + MASTER_SEP_7
                    resp += myPreset.dbDB

                Case DatabaseDriver.dbOLEDB

                    ' OLEDB keeps only the tag and dbDB; no user or password is written.
                    resp += "OLEDB" + MASTER_SEP_7
                    resp += myPreset.dbDB

                Case DatabaseDriver.dbText

                    resp += "TEXT" + MASTER_SEP_7
                    resp += myPreset.dbDB + MASTER_SEP_7
                    resp += myPreset.dbMDB

                Case DatabaseDriver.dbXML

                    resp += "XML" + MASTER_SEP_7
                    resp += myPreset.dbDB + MASTER_SEP_7
                    If myPreset.dbPersistSecurityInfo = True Then resp += "1" Else resp += "0"

            End Select

            Return resp

        Catch ex As Exception
            ' After the error box the function falls through to the empty string below.
            MessageBox.Show(ex.Message, "GetDBinfo", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

        Return ""

    End Function

    ''' <summary>
    ''' Makes sure every group named by a variable or shared variable exists in gVarGroups, then
    ''' reloads both variable tables and the item lists of their group combo columns. Groups are
    ''' completed first because a combo cell whose value is not among its column's Items raises a
    ''' DataError in the grid.
    ''' </summary>
    Friend Sub LoadUserVariables()

        Try

            Dim bMissingVarGroup As Boolean = False
            For Each var As clsVariable In gVariables
                ' The lookup is case-insensitive and missing groups are added upper-cased, so a
                ' variable in "net" creates "NET" and a later variable in "Net" then finds it.
                If isVarGroup(var.varGroup) = False Then
                    Dim objGroup As New clsGroups
                    objGroup.varName = var.varGroup.ToUpper
                    objGroup.varDescription = "Automatically created missing Group"
                    gVarGroups.Add(objGroup)
                    bMissingVarGroup = True
                End If
            Next
            For Each var As clsVariable In gVariablesShared
                If isVarGroup(var.varGroup) = False Then
                    Dim objGroup As New clsGroups
                    objGroup.varName = var.varGroup.ToUpper
                    objGroup.varDescription = "Automatically created missing Group"
                    gVarGroups.Add(objGroup)
                    bMissingVarGroup = True
                End If
            Next
            ' The group grid is refreshed only when something was added.
            If bMissingVarGroup = True Then LoadVariableGroups()

            frmMain.dtVariables.Clear()
            ' Column index 2 is taken as the group combo column; if the column order changes, the
            ' cast fails and the routine ends in the error box.
            Dim comboGroups As DataGridViewComboBoxColumn = frmMain.gridVariables.Columns(2)
            comboGroups.Items.Clear()
            For Each items As clsGroups In gVarGroups
                comboGroups.Items.Add(items.varName)
            Next
            comboGroups = Nothing

            ' Filled without the grid's new row, as AddVariable_Click adds a row.
            Dim bAddRows As Boolean = frmMain.gridVariables.AllowUserToAddRows
            frmMain.gridVariables.AllowUserToAddRows = False
            For Each var As clsVariable In gVariables

                Dim row As DataRow = frmMain.dtVariables.NewRow()

                row("varName") = var.varName
                row("varValue") = var.varValue
                ' The group is upper-cased to match the upper-cased combo items.
                row("varGroup") = var.varGroup.ToUpper
                row("varHidden") = var.varHidden
                row("varReadOnly") = var.varReadOnly
                row("varDescription") = var.varDescription
                row("varLastUpdate") = var.varLastUpdate

                frmMain.dtVariables.Rows.Add(row)

            Next
            frmMain.gridVariables.AllowUserToAddRows = bAddRows
            frmMain.gridVariables.AutoResizeColumns(DataGridViewAutoSizeColumnsMode.AllCells)

            frmMain.dtSharedVariables.Clear()
            Dim comboSharedGroups As DataGridViewComboBoxColumn = frmMain.gridSharedVariables.Columns(2)
            comboSharedGroups.Items.Clear()
            For Each items As clsGroups In gVarGroups
                comboSharedGroups.Items.Add(items.varName)
            Next
            comboSharedGroups = Nothing

            ' Unlike the first table, AllowUserToAddRows is left unchanged while these rows are
            ' added.
            For Each var As clsVariable In gVariablesShared

                Dim row As DataRow = frmMain.dtSharedVariables.NewRow()

                row("varName") = var.varName
                row("varValue") = var.varValue
                row("varGroup") = var.varGroup.ToUpper
                row("varHidden") = var.varHidden
                row("varReadOnly") = var.varReadOnly
                row("varDescription") = var.varDescription
                row("varLastUpdate") = var.varLastUpdate

                frmMain.dtSharedVariables.Rows.Add(row)

            Next
            frmMain.gridSharedVariables.AutoResizeColumns(DataGridViewAutoSizeColumnsMode.AllCells)

        Catch ex As Exception
            MessageBox.Show(ex.Message, "LoadUserVariables", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

    ''' <summary>
    ''' Clears dtACR and copies each trigger with its description.
    ''' </summary>
    Friend Sub LoadACRtriggers()

        Try

            frmMain.dtACR.Clear()
            For Each objACR As clsACRlist In gACRlist
                Dim row As DataRow = frmMain.dtACR.NewRow()
                row("varACR") = objACR.varTrigger
                row("varDescription") = objACR.varDescription
                frmMain.dtACR.Rows.Add(row)
            Next

        Catch ex As Exception
            MessageBox.Show(ex.Message, "LoadACRtriggers", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

    ''' <summary>
    ''' ValidationIgnoreList holds entries wrapped in asterisks, e.g. "*foo*bar*". Splitting on '*'
    ''' gives "", "foo", "bar", "", and the empty pieces are skipped.
    ''' </summary>
    Friend Sub LoadValidationExceptions()

        Try

            Dim strItems() As String

            frmMain.dtExceptions.Clear()

            strItems = gConfiguration.ValidationIgnoreList.Split("*"c)

            For Each item As String In strItems
                If item <> "" Then
                    Dim row As DataRow = frmMain.dtExceptions.NewRow()
                    row("colEntry") = item
                    frmMain.dtExceptions.Rows.Add(row)
                End If
            Next

        Catch ex As Exception
            MessageBox.Show(ex.Message, "LoadValidationExceptions", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub
    ''' <summary>
    ''' Rebuilds ValidationIgnoreList from the grid and returns False at the first duplicate, after
    ''' switching to the exceptions page and opening the repeated row for editing. On False the list
    ''' holds only the entries before the duplicate.
    ''' </summary>
    Friend Function CheckSaveValidationExceptions() As Boolean

        Try

            ' Starting with "*" and appending "entry*" keeps each entry wrapped, so the Contains
            ' test on "*entry*" matches whole entries only. With "foo" stored, "*foo*" is found
            ' while "fo" is not; the test is case-sensitive.
            gConfiguration.ValidationIgnoreList = "*"
            For Each row As DataGridViewRow In frmMain.gridExceptions.Rows
                If IsDBNull(row.Cells(0).Value) = False Then
                    ' Appending "" turns a Nothing cell value into "", so blank rows are skipped.
                    If (CStr(row.Cells(0).Value) & "").ToString <> "" Then
                        If gConfiguration.ValidationIgnoreList.Contains("*" + (CStr(row.Cells(0).Value) & "").ToString + "*") = False Then
                            gConfiguration.ValidationIgnoreList += (CStr(row.Cells(0).Value) & "").ToString + "*"
                        Else
                            MessageBox.Show("String [" + (CStr(row.Cells(0).Value) & "").ToString + "] is already in the list!", "Attention", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                            frmMain.navMain.SelectedPage = frmMain.navPrefs
                            frmMain.navPrefsMain.SelectedPage = frmMain.navPrefsLists
                            frmMain.navPrefsListsSub.SelectedPage = frmMain.pageListExceptions
                            frmMain.gridExceptions.Focus()
                            frmMain.gridExceptions.ClearSelection()
                            row.Selected = True
                            frmMain.gridExceptions.BeginEdit(False)
                            Return False
                        End If
                    End If
                End If
            Next

            Return True

        Catch ex As Exception
            MessageBox.Show(ex.Message, "CheckSaveValidationExceptions", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Fills dtCredentials with the remote-control credentials first, then the rest, and warns if
    ''' any drive letter other than "None" occurs more than once in gCredentials. The warning only
    ''' switches to the credentials page; the rows are loaded regardless.
    ''' </summary>
    Friend Sub LoadCredentials()

        Try

            ' Letters are kept colon-delimited: after "Z" the string is ":Z:", so a second "Z" is
            ' found as ":Z:", while a single letter never matches inside a longer value.
            Dim strDrives As String = ":"
            Dim bDuplicate As Boolean = False
            frmMain.dtCredentials.Clear()
            For Each objCredential As clsCredential In gCredentials

                If objCredential.colDriveLetter <> "None" Then
                    If strDrives.Contains(":" + objCredential.colDriveLetter + ":") = True Then bDuplicate = True
                    strDrives += objCredential.colDriveLetter + ":"
                End If

                ' Only remote-control credentials are added in this pass, though the drive-letter
                ' check above runs for every credential.
                If objCredential.colRemoteControl = True Then
                    Dim row As DataRow = frmMain.dtCredentials.NewRow()
                    row("colEnabled") = objCredential.colEnabled
                    row("colUNCpath") = objCredential.colUNCpath
                    row("colDriveLetter") = objCredential.colDriveLetter
                    row("colUsername") = objCredential.colUsername
                    row("colPassword") = objCredential.colPassword
                    row("colShared") = objCredential.colRemoteControl
                    row("colDaemons") = objCredential.colDaemons
                    row("colDescription") = objCredential.colDescription
                    frmMain.dtCredentials.Rows.Add(row)
                End If

            Next
            ' The second pass adds the remaining credentials, so remote-control ones always come
            ' first in the table.
            For Each objCredential As clsCredential In gCredentials
                If objCredential.colRemoteControl = False Then
                    Dim row As DataRow = frmMain.dtCredentials.NewRow()
                    row("colEnabled") = objCredential.colEnabled
                    row("colUNCpath") = objCredential.colUNCpath
                    row("colDriveLetter") = objCredential.colDriveLetter
                    row("colUsername") = objCredential.colUsername
                    row("colPassword") = objCredential.colPassword
                    row("colShared") = objCredential.colRemoteControl
                    row("colDaemons") = objCredential.colDaemons
                    row("colDescription") = objCredential.colDescription
                    frmMain.dtCredentials.Rows.Add(row)
                End If
            Next

            ' The warning leaves focus on the credentials grid with no row selected.
            If bDuplicate = True Then
                MessageBox.Show("One or more drive letters have been used more than once!", "Warning", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                frmMain.navMain.SelectedPage = frmMain.navPrefs
                frmMain.navPrefsMain.SelectedPage = frmMain.navPrefsLists
                frmMain.navPrefsListsSub.SelectedPage = frmMain.pageListCredentials
                frmMain.gridCredentials.Focus()
                frmMain.gridCredentials.ClearSelection()
            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message, "LoadCredentials", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub
    ''' <summary>
    ''' Rebuilds gCredentials from the grid. A repeated drive letter only produces a warning and a
    ''' page switch; the function still returns True, so callers go on saving. It returns False only
    ''' when an exception occurs.
    ''' </summary>
    Friend Function CheckSaveCredentials() As Boolean
        Try

            Dim bDuplicate As Boolean = False
            Dim strDuplicates As String = "*"
            ' The first pass only checks drive letters, using the same "*letter*" wrapping as the
            ' exception list; rows whose UNC cell is DBNull are ignored.
            For Each row As DataGridViewRow In frmMain.gridCredentials.Rows
                If IsDBNull(row.Cells(1).Value) = False Then
                    If (CStr(row.Cells(2).Value) & "").ToString <> "None" Then
                        If strDuplicates.Contains("*" + (CStr(row.Cells(2).Value) & "").ToString + "*") = False Then
                            strDuplicates += (CStr(row.Cells(2).Value) & "").ToString + "*"
                        Else
                            bDuplicate = True
                        End If
                    End If
                End If
            Next

            ' gCredentials is replaced before copying, so rows with an empty or DBNull UNC path
            ' are left out of the saved collection.
            gCredentials = New Collection
            For Each row As DataGridViewRow In frmMain.gridCredentials.Rows
                If IsDBNull(row.Cells(1).Value) = False Then
                    If (CStr(row.Cells(1).Value) & "").ToString <> "" Then
                        Dim objCredential As New clsCredential
                        ' Checkbox cells can be DBNull on rows never ticked; those become False.
                        objCredential.colEnabled = If(IsDBNull(row.Cells(0).Value), False, row.Cells(0).Value)
                        objCredential.colUNCpath = (CStr(row.Cells(1).Value) & "").ToString
                        objCredential.colDriveLetter = Convert.ToString(row.Cells(2).Value)
                        objCredential.colUsername = Convert.ToString(row.Cells(3).Value)
                        objCredential.colPassword = Convert.ToString(row.Cells(4).Value)
                        objCredential.colRemoteControl = If(IsDBNull(row.Cells(5).Value), False, row.Cells(5).Value)
                        objCredential.colDaemons = Convert.ToString(row.Cells(6).Value)
                        objCredential.colDescription = Convert.ToString(row.Cells(7).Value)
                        gCredentials.Add(objCredential)
                    End If
                End If
            Next

            If bDuplicate = True Then
                MessageBox.Show("One or more drive letters have been used more than once!", "Warning", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                frmMain.navMain.SelectedPage = frmMain.navPrefs
                frmMain.navPrefsMain.SelectedPage = frmMain.navPrefsLists
                frmMain.navPrefsListsSub.SelectedPage = frmMain.pageListCredentials
                frmMain.gridCredentials.Focus()
                frmMain.gridCredentials.ClearSelection()
            End If

            Return True

        Catch ex As Exception
            MessageBox.Show(ex.Message, "CheckSaveCredentials", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Reloads dtVarGroups from gVarGroups with upper-cased names, then makes grid row 0 read-only.
    ''' </summary>
    Friend Sub LoadVariableGroups()

        Try

            frmMain.dtVarGroups.Clear()
            For Each objGroup As clsGroups In gVarGroups
                Dim row As DataRow = frmMain.dtVarGroups.NewRow()
                row("varGroup") = objGroup.varName.ToUpper
                row("varDescription") = objGroup.varDescription
                frmMain.dtVarGroups.Rows.Add(row)
            Next
            frmMain.gridVariableGroups.Rows(0).ReadOnly = True

        Catch ex As Exception
            MessageBox.Show(ex.Message, "LoadVariableGroups", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub
    ''' <summary>
    ''' Replaces gVarGroups with the grid's groups. Because the collection starts empty, isVarGroup
    ''' here sees only groups copied from earlier rows, which makes it a case-insensitive duplicate
    ''' check within the grid. On a duplicate the function opens that row for editing and returns
    ''' False.
    ''' </summary>
    Friend Function CheckSaveVarGroups() As Boolean
        Try

            gVarGroups = New Collection
            For Each row As DataGridViewRow In frmMain.gridVariableGroups.Rows
                ' Rows whose first cell is Nothing, such as the grid's new row, are skipped.
                If Not (row.Cells(0).Value Is Nothing = True) Then
                    If row.Cells("colGroupName").Value.ToString <> "" Then
                        If (isVarGroup(row.Cells("colGroupName").Value.ToString.ToUpper) = False) Then
                            Dim objGroup As New clsGroups
                            objGroup.varName = row.Cells("colGroupName").Value.ToString.ToUpper
                            objGroup.varDescription = row.Cells("colGroupDescription").Value.ToString
                            gVarGroups.Add(objGroup)
                        Else
                            MessageBox.Show("Group [" + row.Cells("colGroupName").Value.ToString.ToUpper + "] is already in the list!", _
                                            "Attention", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                            frmMain.navMain.SelectedPage = frmMain.navPrefs
                            frmMain.navPrefsMain.SelectedPage = frmMain.navPrefsLists
                            frmMain.navPrefsListsSub.SelectedPage = frmMain.navListGroups
                            frmMain.gridVariableGroups.Focus()
                            frmMain.gridVariableGroups.ClearSelection()
                            row.Selected = True
                            frmMain.gridVariableGroups.BeginEdit(False)
                            Return False
                        End If
                    End If
                End If
            Next

            Return True

        Catch ex As Exception
            MessageBox.Show(ex.Message, "CheckSaveVarGroups", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Compares names case-insensitively against gVarGroups; an empty collection gives False.
    ''' </summary>
    Friend Function isVarGroup(ByVal strGroup As String) As Boolean

        For Each groups As clsGroups In gVarGroups
            If groups.varName.ToUpper = strGroup.ToUpper Then
                Return True
            End If
        Next

        Return False

    End Function

End Module
