''' <summary>
''' A dialog that edits a command's connection settings through the shared gData array: the Load
''' handler copies gData into the controls, and OK checks the base URL, rebuilds gData with six
''' entries and sets the dialog result. Index 1 holds the authentication mode ("DEFAULT", "ONLINE"
''' or "LOGIN"), picked by three option buttons whose handlers switch the login fields on and off.
''' The variable combo lists names from gVariables and gVariablesShared in angle brackets, and the
''' reload button refreshes it while keeping the current choice.
''' </summary>
Friend Class frmCommandSharePointTest

    Public Sub New()
        InitializeComponent()
    End Sub

    Private Sub LoadVariables()
        Try
            ' Clearing first keeps repeated loads from adding duplicates; any exception is
            ' swallowed and leaves the list partly filled.
            cmbVarname.Items.Clear()
            If gVariables IsNot Nothing Then
                For Each variable As clsVariable In gVariables
                    cmbVarname.Items.Add("<" & variable.varName & ">")
                Next
            End If
            If gVariablesShared IsNot Nothing Then
                For Each variable As clsVariable In gVariablesShared
                    cmbVarname.Items.Add("<" & variable.varName & ">")
                Next
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub RefreshVariables()
        Try
            ' The typed selection is kept and put back only if it still exists after the reload.
            Dim selection As String = cmbVarname.Text
            LoadVariables()
            If selection <> "" And cmbVarname.Items.Contains(selection) Then
                cmbVarname.Text = selection
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub frmCommandSharePointTest_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        LoadVariables()

        ' gData needs at least six elements here, since nothing in this handler catches an index
        ' error.
        If gData(0) <> "" Then txtBaseURL.Text = gData(0)
        ' Any value other than "LOGIN" or "ONLINE", including an empty one, falls back to the
        ' default mode.
        Select Case gData(1)
            Case "LOGIN"
                optNetwork.Checked = True
            Case "ONLINE"
                optOnline.Checked = True
            Case Else
                optDefault.Checked = True
        End Select
        txtUsername.Text = gData(2)
        txtPassword.Text = gData(3)
        txtDomain.Text = gData(4)
        ' A stored variable is shown only if it is still in the list.
        If gData(5) <> "" AndAlso cmbVarname.Items.Contains(gData(5)) Then cmbVarname.Text = gData(5)

    End Sub

    Private Sub cmdOk_Click(sender As Object, e As EventArgs) Handles cmdOk.Click


        ' An empty URL stops the save and leaves gData unchanged.
        If txtBaseURL.Text = "" Then
            ErrorProvider1.SetError(txtBaseURL, "Webservies Base URL not configured!")
            Exit Sub
        Else
            ErrorProvider1.SetError(txtBaseURL, "")
        End If

        ' ReDim without Preserve drops the old contents and leaves six slots, 0 to 5.
        ReDim gData(5)
        gData(0) = txtBaseURL.Text
        If optDefault.Checked = True Then
            gData(1) = "DEFAULT"
        ElseIf optOnline.Checked = True Then
            gData(1) = "ONLINE"
        Else
            gData(1) = "LOGIN"
        End If
        gData(2) = txtUsername.Text
        ' The password is stored with a marker appended, so "abc" is saved as "abc_$PW$_".
        gData(3) = txtPassword.Text & "_$PW$_"
        gData(4) = txtDomain.Text
        gData(5) = cmbVarname.Text

        Me.DialogResult = System.Windows.Forms.DialogResult.OK

    End Sub

    Private Sub cmdCancel_Click(sender As Object, e As EventArgs) Handles cmdCancel.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
    End Sub

    Private Sub picBaseURL_MouseDown(sender As Object, e As MouseEventArgs) Handles picBaseURL.MouseDown
        ' The matching text box gets focus before the shared popup menu opens at the click point.
        txtBaseURL.Focus()
        modPopupMenus.ContextPopupMenu(Me).Show(CType(sender, Control), e.Location)
    End Sub

    Private Sub picDomain_MouseDown(sender As Object, e As MouseEventArgs) Handles picDomain.MouseDown
        txtDomain.Focus()
        modPopupMenus.ContextPopupMenu(Me).Show(CType(sender, Control), e.Location)
    End Sub

    Private Sub picPassword_MouseDown(sender As Object, e As MouseEventArgs) Handles picPassword.MouseDown
        txtPassword.Focus()
        modPopupMenus.ContextPopupMenu(Me).Show(CType(sender, Control), e.Location)
    End Sub

    Private Sub picUsername_MouseDown(sender As Object, e As MouseEventArgs) Handles picUsername.MouseDown
        txtUsername.Focus()
        modPopupMenus.ContextPopupMenu(Me).Show(CType(sender, Control), e.Location)
    End Sub

    Private Sub optDefault_CheckedChanged(sender As Object, e As EventArgs) Handles optDefault.CheckedChanged
        ' Default mode needs no credentials, so the whole login panel is disabled.
        panelLogin.Enabled = False
    End Sub

    Private Sub optNetwork_CheckedChanged(sender As Object, e As EventArgs) Handles optNetwork.CheckedChanged
        panelLogin.Enabled = True
        picDomain.Enabled = True
        txtDomain.Enabled = True
    End Sub

    Private Sub optOnline_CheckedChanged(sender As Object, e As EventArgs) Handles optOnline.CheckedChanged
        panelLogin.Enabled = True
        ' Online mode uses a username and password but no domain.
        picDomain.Enabled = False
        txtDomain.Enabled = False
    End Sub

    Private Sub cmdReloadVariables_Click(sender As Object, e As EventArgs) Handles cmdReloadVariables.Click
        RefreshVariables()
    End Sub
End Class
