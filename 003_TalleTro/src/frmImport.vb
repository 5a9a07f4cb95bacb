' Imports configuration into the application through a modal dialog. The type picked in cmbType
' decides which option panels show, and the radio buttons and path boxes switch cmdImport on once
' enough input exists. Clicking cmdImport asks for confirmation, then either hands off to
' CheckUpgrade and closes frmMain ("Agent v4"), or runs ImportV6 on one file or on each numbered
' scadN.ini in a directory, reloading the main lists after each. While an import runs, cmdImport
' becomes an abort button that sets bAbort, which the import steps check between calls. Every path
' ends at the done label, which restores the controls and sets DialogResult OK only when the
' import completed.
Imports System.Environment

Public Class frmImport

    ''' <summary>
    ''' Abort flag for a running import. A click on cmdImport while its caption is "...abort" sets
    ''' it, each new import clears it, and the checks after each import step send control to the
    ''' abort or done labels.
    ''' </summary>
    Friend bAbort As Boolean

    Private Sub cmdCancel_Click(sender As Object, e As EventArgs) Handles cmdCancel.Click
        ' cmdCancel is disabled while an import runs, so this can only close the dialog between
        ' imports.
        Me.DialogResult = DialogResult.Cancel
    End Sub

    ''' <summary>
    ''' "Agent v4" needs no further input, so all question panels are hidden and import is enabled.
    ''' "Agent v3" shows questions 1 and 2, shows question 3 only when optSpecifyDir is checked, and
    ''' disables import until a file or directory handler enables it again. Any other text leaves
    ''' the form unchanged.
    ''' </summary>
    Private Sub cmbType_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbType.SelectedIndexChanged

        Select Case cmbType.Text
            Case "Agent v4"
                panelQuestionLite.Visible = False
                panelQuestion1.Visible = False
                panelQuestion2.Visible = False
                panelQuestion3.Visible = False
                cmdImport.Enabled = True
            Case "Agent v3"
                panelQuestionLite.Visible = False
                panelQuestion1.Visible = True
                panelQuestion2.Visible = True
                If optSpecifyDir.Checked = True Then
                    panelQuestion3.Visible = True
                Else
                    panelQuestion3.Visible = False
                End If
                cmdImport.Enabled = False
            Case Else
                ' do nothing

        End Select

    End Sub

    ''' <summary>
    ''' CheckedChanged fires on both check and uncheck. Import is enabled at once only with the
    ''' default directory; otherwise the directory handlers decide.
    ''' </summary>
    Private Sub optAll_CheckedChanged(sender As Object, e As EventArgs) Handles optAll.CheckedChanged

        lblBrowseFile.Visible = False
        txtSelectedFile.Visible = False
        cmdBrowseFile.Visible = False
        panelQuestion3.Visible = True

        If optDefaultDir.Checked = True Then
            cmdImport.Enabled = True
        Else
            cmdImport.Enabled = False
        End If

    End Sub

    ''' <summary>
    ''' Import enabling is left to txtSelectedFile_TextChanged, which runs when a file is picked or
    ''' typed.
    ''' </summary>
    Private Sub optJustOne_CheckedChanged(sender As Object, e As EventArgs) Handles optJustOne.CheckedChanged

        lblBrowseFile.Visible = True
        txtSelectedFile.Visible = True
        cmdBrowseFile.Visible = True
        panelQuestion3.Visible = False

    End Sub

    Private Sub cmdBrowseFile_Click(sender As Object, e As EventArgs) Handles cmdBrowseFile.Click

        ' Opens in the WINDIR folder with .ini files listed first. Setting Text on OK fires
        ' txtSelectedFile_TextChanged, which enables import, and the caret is moved to the end so
        ' the file name stays visible.
        With OpenFileDialog1
            .InitialDirectory = GetEnvironmentVariable("WINDIR")
            .FileName = ""
            .Filter = "Configuration (*.ini)|*.ini|All files (*.*)|*.*"

            If .ShowDialog() = Windows.Forms.DialogResult.OK Then
                txtSelectedFile.Text = .FileName
                txtSelectedFile.SelectionStart = txtSelectedFile.Text.Length
            End If
        End With

    End Sub

    Private Sub txtSelectedFile_TextChanged(sender As Object, e As EventArgs) Handles txtSelectedFile.TextChanged

        ' Any non-empty text enables import; whether the file exists is only checked in
        ' cmdImport_Click. For example, typing "x" enables the button and clearing the box
        ' disables it.
        If txtSelectedFile.Text <> "" Then
            cmdImport.Enabled = True
        Else
            cmdImport.Enabled = False
        End If

    End Sub

    Private Sub cmdBrowseLite_Click(sender As Object, e As EventArgs) Handles cmdBrowseLite.Click

        ' Same picker as cmdBrowseFile_Click, except the chosen path goes to txtFileLite.
        With OpenFileDialog1
            .InitialDirectory = GetEnvironmentVariable("WINDIR")
            .FileName = ""
            .Filter = "Configuration (*.ini)|*.ini|All files (*.*)|*.*"

            If .ShowDialog() = Windows.Forms.DialogResult.OK Then
                txtFileLite.Text = .FileName
                txtFileLite.SelectionStart = txtFileLite.Text.Length
            End If
        End With

    End Sub

    Private Sub txtFileLite_TextChanged(sender As Object, e As EventArgs) Handles txtFileLite.TextChanged

        ' Same rule as the single-file box: non-empty text enables import.
        If txtFileLite.Text <> "" Then
            cmdImport.Enabled = True
        Else
            cmdImport.Enabled = False
        End If

    End Sub

    Private Sub cmdBrowseDir_Click(sender As Object, e As EventArgs) Handles cmdBrowseDir.Click

        With FolderBrowserDialog1
            ' Seeds the folder dialog with WINDIR, the same folder the import uses when
            ' optDefaultDir is checked.
            .SelectedPath = GetEnvironmentVariable("WINDIR")
            If .ShowDialog() = Windows.Forms.DialogResult.OK Then
                txtDirectory.Text = .SelectedPath
                txtDirectory.SelectionStart = txtDirectory.Text.Length
            End If
        End With

    End Sub

    Private Sub txtDirectory_TextChanged(sender As Object, e As EventArgs) Handles txtDirectory.TextChanged

        If txtDirectory.Text <> "" Then
            cmdImport.Enabled = True
        Else
            cmdImport.Enabled = False
        End If

    End Sub

    Private Sub optDefaultDir_CheckedChanged(sender As Object, e As EventArgs) Handles optDefaultDir.CheckedChanged

        lblSelectDir.Visible = False
        txtDirectory.Visible = False
        cmdBrowseDir.Visible = False
        ' With the default directory no path has to be typed, because cmdImport_Click falls back
        ' to WINDIR.
        cmdImport.Enabled = True

    End Sub

    Private Sub optSpecifyDir_CheckedChanged(sender As Object, e As EventArgs) Handles optSpecifyDir.CheckedChanged

        lblSelectDir.Visible = True
        txtDirectory.Visible = True
        cmdBrowseDir.Visible = True

        ' Import is enabled again only if a directory was already typed earlier.
        If txtDirectory.Text = "" Then
            cmdImport.Enabled = False
        Else
            cmdImport.Enabled = True
        End If

    End Sub

    Private Sub cmdImport_Click(sender As Object, e As EventArgs) Handles cmdImport.Click

        ' During an import the caption is "...abort", so this click only raises bAbort for the
        ' running import and returns.
        If cmdImport.Text = "...abort" Then
            bAbort = True
            Exit Sub
        End If

        ' Choosing Cancel in either prompt leaves everything unchanged. The all-files prompt also
        ' warns that preset databases are overwritten.
        If optJustOne.Checked = True Then
            If MessageBox.Show("Are you sure you want to continue with the import?" & vbNewLine & vbNewLine & _
                               "This will overwrite you current configuration!" & vbNewLine & vbNewLine & _
                               "(including Shared Variables and Variable Groups)", "Import", _
                               MessageBoxButtons.OKCancel, MessageBoxIcon.Question) = DialogResult.Cancel Then
                Exit Sub
            End If
        Else
            If MessageBox.Show("Are you sure you want to continue with the import?" & vbNewLine & vbNewLine & _
                               "This will overwrite you current configuration!" & vbNewLine & vbNewLine & _
                               "(including Preset Databases, Shared Variables and Variable Groups)", "Import", _
                               MessageBoxButtons.OKCancel, MessageBoxIcon.Question) = DialogResult.Cancel Then
                Exit Sub
            End If
        End If

        ' bImportOk stays False unless the Select block runs to its end, so any early jump to done
        ' leaves the dialog open for another try.
        bAbort = False
        Dim bImportOk As Boolean = False
        MainCursorBusy()

        ' The same button now acts as the abort control until the done block restores its caption.
        cmdCancel.Enabled = False
        cmdImport.Text = "...abort"

        Select Case cmbType.Text
            Case "Agent v4"

                ' The v4 path calls CheckUpgrade, tells the user the manager will shut down, and
                ' then closes frmMain.
                Call CheckUpgrade(True, False)

                MessageBox.Show("The configuration Manager will now shutdown....", "Shutdown Manager", MessageBoxButtons.OK, MessageBoxIcon.Information)
                frmMain.Close()

            Case "Agent v3"
                If optJustOne.Checked = True Then

                    ' single configuration file
                    If Not FileExists(txtSelectedFile.Text) Then
                        ' A missing file is shown through lblError and ErrorProvider1, then
                        ' control jumps to done without changing the document.
                        lblError.Text = "Configuration file not found!"
                        lblError.Visible = True
                        ErrorProvider1.SetError(lblError, lblError.Text)
                        GoTo done
                    Else
                        lblError.Visible = False
                        ErrorProvider1.SetError(lblError, "")
                    End If

                    ' perform import
                    If Not ImportV6(txtSelectedFile.Text) Then
                        ' After a failed import the partly loaded document is reset and reloaded,
                        ' then control leaves through done.
                        MessageBox.Show("Error during import. Import aborted!", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                        Call gDocument.Reset()
                        Call Reload(False)
                        GoTo done
                    End If

                    ' Abort checks between steps go to the abort label, which also resets and
                    ' reloads the document.
                    If bAbort = True Then GoTo abort

                    ' cleanup
                    Call modImport.CleanupVariables()

                    If bAbort = True Then GoTo abort

                    ' The main form's data is reloaded from the imported document in this order.
                    ' If any workflows exist, the first list item is then selected, with
                    ' prevSelItem cleared first.
                    Call LogImport("Loading configuration...")
                    Call LoadFormConfig()
                    Call LoadVariableGroups()
                    Call LoadWorkflows("_!_!_")
                    Call LoadUserVariables()
                    Call LoadACRtriggers()

                    If gWorkflows.Count > 0 Then
                        frmMain.prevSelItem = Nothing
                        frmMain.myView.SelectedItems.Add(frmMain.myView.Items(0))
                    End If

                    Call SetButtonState()

                    gDocument.Changed()

                    ' change startup => this will DONT ASK AGAIN to save
                    gStartup = True

                    ' check upgrade
                    Call CheckUpgrade(True, True)

                Else

                    Dim sPath As String

                    ' Falls back to WINDIR; txtDirectory replaces it only when optSpecifyDir is
                    ' checked.
                    sPath = GetEnvironmentVariable("WINDIR")
                    If optSpecifyDir.Checked = True Then sPath = txtDirectory.Text

                    If Not DirectoryExists(sPath) Then
                        lblError.Text = "Directory not found!"
                        lblError.Visible = True
                        ErrorProvider1.SetError(lblError, lblError.Text)
                        GoTo done
                    Else
                        lblError.Visible = False
                        ErrorProvider1.SetError(lblError, "")
                    End If

                    ' Keeps the current instance and ini path so a failure before any instance is
                    ' saved can restore them.
                    Dim bSaved As Boolean = False
                    Dim sPrevInstance As String = dInstance
                    Dim sPrevInifile As String = gInifile

                    ' all configuration files
                    For n = 1 To gInfo.NumDaemons

                        ' The loop tries each instance number from 1 to gInfo.NumDaemons and skips
                        ' numbers with no scadN.ini file. An abort at the top of a pass goes
                        ' straight to done without a reset, so instances saved in earlier passes
                        ' are kept.
                        If bAbort = True Then
                            MessageBox.Show("Import aborted!", "Abort", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                            GoTo done
                        Else

                            If FileExists(sPath & "\scad" & n.ToString() & ".ini") Then

                                ' reset dInstance
                                dInstance = n.ToString()
                                ' Target ini for this instance. For example, n=3 gives
                                ' StartupDir\Config\ followed by ConfigIni and "3.ini".
                                gInifile = gInfo.StartupDir & "\Config\" & gInfo.ConfigIni & dInstance & ".ini"

                                ' perform import
                                If Not ImportV6(sPath & "\scad" & n.ToString() & ".ini") Then
                                    MessageBox.Show("Error during import. Import aborted!", "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
                                    ' Before anything is saved, a failure restores the previous
                                    ' instance and ini and reloads. After at least one save, the
                                    ' loop just stops and the saved instances are kept.
                                    If Not bSaved Then
                                        dInstance = sPrevInstance
                                        gInifile = sPrevInifile
                                        Call gDocument.Reset()
                                        Call Reload(False)
                                        GoTo done
                                    End If
                                    Exit For
                                End If

                                ' When scashared.ini is present, it is imported again on every
                                ' pass that found an instance file.
                                If FileExists(sPath & "\scashared.ini") Then
                                    ' perform shared variables import
                                    Call ImportV6shared(sPath & "\scashared.ini")

                                    If bAbort = True Then GoTo abort
                                End If

                                ' cleanup
                                Call modImport.CleanupVariables()

                                If bAbort = True Then GoTo abort

                                Call LogImport("Loading configuration...")
                                Call LoadFormConfig()
                                Call LoadVariableGroups()
                                Call LoadWorkflows("_!_!_")
                                Call LoadUserVariables()
                                Call LoadACRtriggers()

                                If gWorkflows.Count > 0 Then
                                    frmMain.prevSelItem = Nothing
                                    frmMain.myView.SelectedItems.Add(frmMain.myView.Items(0))
                                End If

                                Call SetButtonState()

                                gDocument.Changed()

                                ' change startup => this will DONT ASK AGAIN to save
                                gStartup = True

                                ' Each instance is saved right after loading, and bSaved records
                                ' that at least one import succeeded.
                                LogImport("Saving configuration...")
                                MainSave(False, True, False, True, False)

                                bSaved = True

                            End If
                        End If

                    Next

                    ' Control always returns to instance 1 afterwards. For example, if only
                    ' scad2.ini existed, dInstance still becomes "1" before the reload.
                    If bSaved Then
                        ' open up first configuration file

                        ' first instance
                        dInstance = "1"
                        gInifile = gInfo.StartupDir & "\Config\" & gInfo.ConfigIni & dInstance & ".ini"

                        ' reload to make sure correct configuration file is loaded
                        Call Reload(False)

                        ' check upgrade
                        Call CheckUpgrade(True, True)
                    Else
                        ' Finding no files is not an error: control still reaches bImportOk = True
                        ' and the dialog closes with OK.
                        MessageBox.Show("No Agent v3 configuration files found!" & vbNewLine _
                                        & vbNewLine & "Nothing imported!", "Import", _
                                        MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                    End If
                End If
            Case Else
                ' do nothing

        End Select

        ' Reached only when the Select block finished without jumping away.
        bImportOk = True
        GoTo done

abort:
        ' Reached only through abort checks that found bAbort set. The reset and reload discard
        ' the partial import.
        If bAbort = True Then
            MessageBox.Show("Import aborted!", "Abort", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)

            Call gDocument.Reset()
            Call Reload(False)
        End If

done:

        ' Runs on every exit path: it re-enables Cancel, restores the caption, clears the status
        ' text and resets the cursor.
        cmdCancel.Enabled = True
        cmdImport.Text = "Start &Import"
        stMain.Text = ""

        Call MainCursorDefault()

        ' Setting DialogResult closes the modal dialog, so it closes only after a completed
        ' import.
        If bImportOk Then Me.DialogResult = DialogResult.OK

    End Sub

    Private Sub frmImport_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' The title comes from gInfo, and the progress bar starts hidden at zero.
        Me.Text = gInfo.Company & " • " & gInfo.ProductName & " • Import Utility"

        tsProgress.Value = 0
        tsProgress.Visible = False

        cmbType.Items.Clear()

        ' Only the short product name "Agent" adds and selects an entry. For other products
        ' cmbType stays empty.
        Select Case gInfo.ProductNameShort
            Case "Agent"
                cmbType.Items.Add("Agent v4")
                cmbType.Text = "Agent v4"
            Case Else
                'do nothing
        End Select

    End Sub

End Class
