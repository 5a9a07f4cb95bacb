' Edits the settings of an AWS Glacier job command, held in the gData string array at indices 0 to
' 12. On load the form fills the variable and region lists, then copies each gData slot into its
' control. On OK it checks the required fields and writes every control back to gData in the same
' index order before closing with OK. The selected Request or Download page and the archive or
' inventory option decide which fields are required and which panels are enabled. Small picture
' boxes beside the fields focus their field and open the variable popup menu.
Imports ComponentFactory.Krypton
Imports System.IO
Imports Amazon

Public Class frmCommandAwsGlacierJobRequest

    ''' <summary>
    ''' LoadVariables must run before gData(5) is read, because the saved variable name is only
    ''' restored when it is already in the list. gData needs at least 13 entries, since indices up
    ''' to 12 are read.
    ''' </summary>
    Private Sub frmCommandAmazonGlacierRequestInventory_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' load variables into cmbVarname
        LoadVariables()

        ' read global data
        Dim VP As RegionEndpoint

        cmbRegionEndpoint.Items.Clear()

        ' The region list is built from the SDK's known regions, each shown by its ToString text.
        For Each VP In RegionEndpoint.EnumerableAllRegions
            cmbRegionEndpoint.Items.Add(VP.ToString())
        Next

        Me.txtVault.Text = gData(0)
        Me.txtSNStopic.Text = gData(1)

        ' An empty saved region leaves the combo unset, so the OK check for a region endpoint will
        ' stop the user.
        If gData(2) <> "" Then
            Me.cmbRegionEndpoint.Text = gData(2)
        End If

        Me.txtAccessKey.Text = gData(3)
        Me.txtSecretKey.Text = gData(4)

        If gData(5) <> "" Then
            ' A saved name that is no longer among the listed variables leaves the combo blank.
            If Me.cmbVarname.Items.Contains(gData(5)) Then
                Me.cmbVarname.Text = gData(5)
            End If
        End If

        ' Any value other than "Download", including an empty one, opens the Request page.
        Select Case gData(6)
            Case "Download"
                Me.navMain.SelectedPage = Me.pageDownload
            Case Else
                Me.navMain.SelectedPage = Me.pageRequest
        End Select

        Me.txtJobID.Text = gData(7)
        Me.txtFilename.Text = gData(8)

        ' Anything other than "archive" selects inventory; setting Checked also fires the
        ' CheckedChanged handlers that enable the panels.
        Select Case gData(9)
            Case "archive"
                Me.optArchive.Checked = True
            Case Else
                Me.optInventory.Checked = True
        End Select

        Me.txtArchiveID.Text = gData(10)
        Me.txtRecordSet.Text = gData(11)
        Me.txtTableName.Text = gData(12)
    End Sub

    Private Sub cmdCancel_Click(sender As Object, e As EventArgs) Handles cmdCancel.Click
        Me.DialogResult = DialogResult.Cancel
    End Sub

    Private Sub cmdOk_Click(sender As Object, e As EventArgs) Handles cmdOk.Click

        ' Fields are checked in order and the first empty one gets the error and stops the save;
        ' the fields that passed before it have their errors cleared.
        If Me.cmbRegionEndpoint.Text = "" Then
            ErrorProvider1.SetError(Me.cmbRegionEndpoint, "Region Endpoint not configured!")
            Exit Sub
        Else
            ErrorProvider1.SetError(Me.cmbRegionEndpoint, "")
        End If

        If Me.txtVault.Text = "" Then
            ErrorProvider1.SetError(Me.txtVault, "Vault not configured!")
            Exit Sub
        Else
            ErrorProvider1.SetError(Me.txtVault, "")
        End If

        If Me.txtAccessKey.Text = "" Then
            ErrorProvider1.SetError(Me.txtAccessKey, "Access key not configured!")
            Exit Sub
        Else
            ErrorProvider1.SetError(Me.txtAccessKey, "")
        End If

        If Me.txtSecretKey.Text = "" Then
            ErrorProvider1.SetError(Me.txtSecretKey, "Secret key not configured!")
            Exit Sub
        Else
            ErrorProvider1.SetError(Me.txtSecretKey, "")
        End If


        ' The page is recognised by its caption text, so renaming a page in the designer changes
        ' this branch, the value saved in gData(6) and the match Load makes against "Download".
        If Me.navMain.SelectedPage.Text = "Request" Then
            'Request page
            If Me.optArchive.Checked Then
                'Archive
                If Me.txtArchiveID.Text = "" Then
                    ErrorProvider1.SetError(Me.txtArchiveID, "Archive ID not configured!")
                    Exit Sub
                Else
                    ErrorProvider1.SetError(Me.txtArchiveID, "")
                End If
            End If
        Else
            'Download page
            If Me.txtJobID.Text = "" Then
                ErrorProvider1.SetError(Me.txtJobID, "Job ID not configured!")
                Exit Sub
            Else
                ErrorProvider1.SetError(Me.txtJobID, "")
            End If

        End If

        ' ReDim without Preserve creates a fresh array of 13 empty slots, so every slot must be
        ' filled below.
        ReDim gData(12)

        gData(0) = Me.txtVault.Text
        gData(1) = Me.txtSNStopic.Text
        gData(2) = Me.cmbRegionEndpoint.Text
        gData(3) = Me.txtAccessKey.Text
        ' The secret key is stored with the literal suffix "_$PW$_" appended; the other fields are
        ' stored as typed.
        gData(4) = Me.txtSecretKey.Text & "_$PW$_"
        gData(5) = Me.cmbVarname.Text
        ' The page caption is saved so that Load can reopen the same page.
        gData(6) = Me.navMain.SelectedPage.Text
        gData(7) = Me.txtJobID.Text
        gData(8) = Me.txtFilename.Text

        If Me.optArchive.Checked Then
            ' The lowercase "archive" must match the case Load compares against.
            gData(9) = "archive"
        Else
            gData(9) = "inventory"
        End If

        gData(10) = Me.txtArchiveID.Text
        gData(11) = Me.txtRecordSet.Text
        gData(12) = Me.txtTableName.Text

        Me.DialogResult = DialogResult.OK
    End Sub

    ''' <summary>
    ''' Local variables are listed first, then shared ones, each wrapped in angle brackets, so a
    ''' variable named count appears as "&lt;count&gt;". Either collection may be Nothing and is
    ''' then skipped.
    ''' </summary>
    Private Sub LoadVariables()
        Dim var As clsVariable

        cmbVarname.Items.Clear()

        ' load local variables
        If gVariables IsNot Nothing Then
            For Each var In gVariables
                cmbVarname.Items.Add("<" & var.varName & ">")
            Next
        End If

        ' load shared variables
        If gVariablesShared IsNot Nothing Then
            For Each var In gVariablesShared
                cmbVarname.Items.Add("<" & var.varName & ">")
            Next
        End If

    End Sub

    ''' <summary>
    ''' Keeps the current selection across a reload, putting it back only if the same entry still
    ''' exists. Any exception during the reload is caught, leaving the combo as the reload left it.
    ''' </summary>
    Private Sub RefreshVariables()
        ' store value
        Try
            Dim value As String = Me.cmbVarname.Text
            LoadVariables()

            If value <> "" And cmbVarname.Items.Contains(value) Then
                cmbVarname.Text = value
            End If

        Catch ex As Exception

        End Try

    End Sub

    Private Sub cmdReloadVariables_Click(sender As Object, e As EventArgs) Handles cmdReloadVariables.Click
        ' reload variables
        RefreshVariables()
    End Sub

    Private Sub picAccesskey_MouseDown(sender As Object, e As MouseEventArgs) Handles picAccesskey.MouseDown
        ' Show menu with variables
        txtAccessKey.Focus()
        ' The field is focused first so it is the active control when the popup opens at the click
        ' point, given relative to the picture box.
        ContextPopupMenu(Me).Show(sender, e.Location)
    End Sub


    Private Sub picRegionEndpoint_MouseDown(sender As Object, e As MouseEventArgs) Handles picRegionEndpoint.MouseDown
        ' Show menu with variables
        With cmbRegionEndpoint
            ' Focusing the combo can change its text selection, so the selection is saved and
            ' restored around Focus to keep the user's place.
            Dim selectionStart As Integer, selectionLength As Integer
            selectionStart = .SelectionStart
            selectionLength = .SelectionLength

            .Focus()
            .SelectionStart = selectionStart
            .SelectionLength = selectionLength
        End With

        ContextPopupMenu(Me).Show(sender, e.Location)
    End Sub

    Private Sub picSecretKey_MouseDown(sender As Object, e As MouseEventArgs) Handles picSecretKey.MouseDown
        ' Show menu with variables
        txtSecretKey.Focus()
        ContextPopupMenu(Me).Show(sender, e.Location)
    End Sub

    Private Sub picSNStopic_MouseDown(sender As Object, e As MouseEventArgs) Handles picSNStopic.MouseDown
        ' Show menu with variables
        txtSNStopic.Focus()
        ContextPopupMenu(Me).Show(sender, e.Location)
    End Sub

    Private Sub picVault_MouseDown(sender As Object, e As MouseEventArgs) Handles picVault.MouseDown
        ' Show menu with variables
        txtVault.Focus()
        ContextPopupMenu(Me).Show(sender, e.Location)
    End Sub

    Private Sub cmdBrowseFile_Click(sender As Object, e As EventArgs) Handles cmdBrowseFile.Click
        With SaveFileDialog1
            .Filter = "All files|*.*"

            Dim str As String
            str = Me.txtFilename.Text

            ' The dialog is seeded from the current text only when it is non-empty and has no
            ' invalid path characters; for C:\out\inv.json the directory becomes C:\out and the
            ' name inv.json.
            If str <> "" And str.IndexOfAny(Path.GetInvalidPathChars()) < 0 Then
                .InitialDirectory = Path.GetDirectoryName(str)
                .FileName = Path.GetFileName(str)
            Else
                .FileName = ""
            End If

            If .ShowDialog = Windows.Forms.DialogResult.OK Then
                Me.txtFilename.Text = .FileName
            End If
        End With
    End Sub


    ''' <summary>
    ''' This is a second handler on the same picSecretKey.MouseDown event, so it runs together with
    ''' picSecretKey_MouseDown on each click.
    ''' </summary>
    Private Sub picSecretKey_MouseDown1(sender As Object, e As MouseEventArgs) Handles picSecretKey.MouseDown
        ' Show menu with variables
        txtSecretKey.Focus()
        ContextPopupMenu(Me).Show(sender, e.Location)
    End Sub

    Private Sub picJobID_MouseDown(sender As Object, e As MouseEventArgs) Handles picJobID.MouseDown
        ' Show menu with variables
        Me.txtJobID.Focus()
        ContextPopupMenu(Me).Show(sender, e.Location)
    End Sub

    Private Sub picFilename_MouseDown(sender As Object, e As MouseEventArgs) Handles picFilename.MouseDown
        ' Show menu with variables
        Me.txtFilename.Focus()
        ContextPopupMenu(Me).Show(sender, e.Location)
    End Sub

    ''' <summary>
    ''' Runs whenever the option changes, whether it becomes checked or unchecked, and does not look
    ''' at Checked.
    ''' </summary>
    Private Sub optInventory_CheckedChanged(sender As Object, e As EventArgs) Handles optInventory.CheckedChanged
        panelArchive.Enabled = False
        Me.panelRecordSet.Enabled = True
    End Sub

    Private Sub optArchive_CheckedChanged(sender As Object, e As EventArgs) Handles optArchive.CheckedChanged
        ' The archive ID is only editable on the Request page, because downloads identify the job
        ' by its job ID.
        panelArchive.Enabled = (Me.navMain.SelectedPage.Text = "Request")
        Me.panelRecordSet.Enabled = False
    End Sub

    Private Sub picArchiveID_MouseDown(sender As Object, e As MouseEventArgs) Handles picArchiveID.MouseDown
        ' Show menu with variables
        Me.txtArchiveID.Focus()
        ContextPopupMenu(Me).Show(sender, e.Location)
    End Sub

    Private Sub picRecordSet_MouseDown(sender As Object, e As MouseEventArgs) Handles picRecordSet.MouseDown
        ' Show menu with variables
        Me.txtRecordSet.Focus()
        ContextPopupMenu(Me).Show(sender, e.Location)
    End Sub

    Private Sub picTableName_MouseDown(sender As Object, e As MouseEventArgs) Handles picTableName.MouseDown
        ' Show menu with variables
        Me.txtTableName.Focus()
        ContextPopupMenu(Me).Show(sender, e.Location)
    End Sub

    ''' <summary>
    ''' Keeps panelArchive in step with the page: Download never uses the archive ID, and Request
    ''' enables it only while the archive option is chosen.
    ''' </summary>
    Private Sub navMain_SelectedPageChanged(sender As Object, e As EventArgs) Handles navMain.SelectedPageChanged
        Select Case Me.navMain.SelectedPage.Text
            Case "Request"
                If Me.optArchive.Checked Then
                    panelArchive.Enabled = True
                Else
                    panelArchive.Enabled = False
                End If
            Case "Download"
                panelArchive.Enabled = False
        End Select

    End Sub
End Class
