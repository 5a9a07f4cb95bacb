' Edits the settings of an upload command in a dialog that reads and writes the shared gData
' array. Slots 0 to 5 hold the file, vault, region endpoint, access key, secret key and result
' variable name. Load fills the variable and region lists before restoring the saved values. OK
' checks the required fields and then rebuilds gData. The picture buttons focus their field and
' then open a shared popup menu.
Imports ComponentFactory.Krypton.Toolkit
Imports Amazon
Imports System.IO

Public Class frmCommandAwsGlacierUpload

    Private Sub frmCommandAmazonGlacierUpload_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Must run before gData(5) is restored, since that value is only applied if the list
        ' already contains it.
        LoadVariables()

        Me.cmbRegionEndpoint.Items.Clear()
        For Each endpoint As Amazon.RegionEndpoint In Amazon.RegionEndpoint.EnumerableAllRegions
            cmbRegionEndpoint.Items.Add(endpoint.ToString)
        Next

        Me.txtFilename.Text = gData(0)
        Me.txtVault.Text = gData(1)
        ' An empty stored region leaves the combo text as it is rather than clearing it.
        If gData(2) <> "" Then Me.cmbRegionEndpoint.Text = gData(2)
        Me.txtAccessKey.Text = gData(3)
        Me.txtSecretKey.Text = gData(4)
        ' A stored name such as "<x>" is restored only if that variable still exists in the
        ' freshly loaded list.
        If gData(5) <> "" AndAlso Me.cmbVarname.Items.Contains(gData(5)) Then Me.cmbVarname.Text = gData(5)
    End Sub

    Private Sub cmdCancel_Click(sender As Object, e As EventArgs) Handles cmdCancel.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub

    Private Sub cmdOk_Click(sender As Object, e As EventArgs) Handles cmdOk.Click
        ' Checks run in field order and stop at the first empty one. Each passed field has its
        ' error cleared, while a later field keeps any earlier error until its own check runs
        ' again.
        If Me.txtFilename.Text = "" Then
            Me.ErrorProvider1.SetError(txtFilename, "File to upload not configured!")
            Exit Sub
        Else
            Me.ErrorProvider1.SetError(txtFilename, "")
        End If

        If Me.cmbRegionEndpoint.Text = "" Then
            Me.ErrorProvider1.SetError(cmbRegionEndpoint, "Region Endpoint not configured!")
            Exit Sub
        Else
            Me.ErrorProvider1.SetError(cmbRegionEndpoint, "")
        End If

        If Me.txtVault.Text = "" Then
            Me.ErrorProvider1.SetError(txtVault, "Vault not configured!")
            Exit Sub
        Else
            Me.ErrorProvider1.SetError(txtVault, "")
        End If

        If Me.txtAccessKey.Text = "" Then
            Me.ErrorProvider1.SetError(txtAccessKey, "Access key not configured!")
            Exit Sub
        Else
            Me.ErrorProvider1.SetError(txtAccessKey, "")
        End If

        If Me.txtSecretKey.Text = "" Then
            Me.ErrorProvider1.SetError(txtSecretKey, "Secret key not configured!")
            Exit Sub
        Else
            Me.ErrorProvider1.SetError(txtSecretKey, "")
        End If

        ' Gives gData six fresh slots (0 to 5), dropping its previous contents.
        ReDim gData(5)
        gData(0) = Me.txtFilename.Text
        gData(1) = Me.txtVault.Text
        gData(2) = Me.cmbRegionEndpoint.Text
        gData(3) = Me.txtAccessKey.Text
        ' The secret key is stored with the "_$PW$_" suffix appended.
        gData(4) = Me.txtSecretKey.Text & "_$PW$_"
        ' The variable name is optional and may be saved empty.
        gData(5) = Me.cmbVarname.Text
        Me.DialogResult = DialogResult.OK
    End Sub

    Private Sub cmdBrowseFile_Click(sender As Object, e As EventArgs) Handles cmdBrowseFile.Click
        With OpenFileDialog1
            ' Preselects the current file only when the text is non-empty and free of invalid path
            ' characters, because Path.GetDirectoryName can throw on such characters.
            If Me.txtFilename.Text <> "" And Me.txtFilename.Text.IndexOfAny(Path.GetInvalidPathChars()) < 0 Then
                .InitialDirectory = Path.GetDirectoryName(Me.txtFilename.Text)
                .FileName = Path.GetFileName(Me.txtFilename.Text)
            Else
                .FileName = ""
            End If

            If (.ShowDialog() = DialogResult.OK) Then
                Me.txtFilename.Text = .FileName
            End If
        End With
    End Sub

    Private Sub LoadVariables()
        ' Each name is listed wrapped in angle brackets, local variables first and then shared
        ' ones. Duplicates are not removed.
        Me.cmbVarname.Items.Clear()
        If gVariables IsNot Nothing Then
            For Each varmap As clsVariable In gVariables
                Me.cmbVarname.Items.Add("<" & varmap.varName & ">")
            Next
        End If
        If gVariablesShared IsNot Nothing Then
            For Each varmap As clsVariable In gVariablesShared
                Me.cmbVarname.Items.Add("<" & varmap.varName & ">")
            Next
        End If
    End Sub
    Private Sub RefreshVariables()
        Try
            ' The selection is captured first because LoadVariables clears the items.
            Dim selectedVar As String = Me.cmbVarname.Text

            LoadVariables()

            ' Reselects the old name only if it survived the reload. Any exception is caught and
            ' ignored.
            If selectedVar <> "" And Me.cmbVarname.Items.Contains(selectedVar) Then
                Me.cmbVarname.Text = selectedVar
            End If
        Catch ex As Exception

        End Try
    End Sub
    Private Sub cmdReloadVariables_Click(sender As Object, e As EventArgs) Handles cmdReloadVariables.Click
        RefreshVariables()
    End Sub

    Private Sub picAccesskey_MouseDown(sender As Object, e As MouseEventArgs) Handles picAccesskey.MouseDown
        Me.txtAccessKey.Focus()
        ' Focuses the matching field first so the popup menu opened at the click point works on
        ' that field.
        ContextPopupMenu(Me).Show(sender, e.Location)
    End Sub

    Private Sub picFilename_MouseDown(sender As Object, e As MouseEventArgs) Handles picFilename.MouseDown
        Me.txtFilename.Focus()
        ContextPopupMenu(Me).Show(sender, e.Location)
    End Sub

    Private Sub picRegionEndpoint_MouseDown(sender As Object, e As MouseEventArgs) Handles picRegionEndpoint.MouseDown
        With Me.cmbRegionEndpoint
            ' The text selection is saved and restored around Focus, so the menu works on the same
            ' selected text.
            Dim start As Integer = .SelectionStart
            Dim length As Integer = .SelectionLength
            .Focus()
            .SelectionStart = start
            .SelectionLength = length
        End With

        ContextPopupMenu(Me).Show(sender, e.Location)
    End Sub

    Private Sub picSecretKey_MouseDown(sender As Object, e As MouseEventArgs) Handles picSecretKey.MouseDown
        Me.txtSecretKey.Focus()
        ContextPopupMenu(Me).Show(sender, e.Location)
    End Sub

    Private Sub picVault_MouseDown(sender As Object, e As MouseEventArgs) Handles picVault.MouseDown
        Me.txtVault.Focus()
        ContextPopupMenu(Me).Show(sender, e.Location)
    End Sub
End Class
