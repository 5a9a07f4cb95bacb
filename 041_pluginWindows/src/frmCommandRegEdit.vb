''' <summary>
''' A dialog for editing one key command whose settings travel in the shared string array gData, one
''' value per slot from 0 to 10. On load, gData fills the controls. OK checks that a key is given,
''' then rebuilds gData from the controls. The Read, Write, Delete and Delete Subkey options each
''' show only their own panel. The variable list comes from gVariables and gVariablesShared, and a
''' button can reload it while the dialog is open.
''' </summary>
Friend Class frmCommandRegEdit
    Public Sub New()
        InitializeComponent()
    End Sub

    Private Sub LoadVariables()
        ' Clearing first lets the reload button rebuild the list without adding duplicates.
        cmbReadVarname.Items.Clear()

        If gVariables IsNot Nothing Then
            ' ADD LOCAL VARIABLES
            For Each varItem As clsVariable In gVariables
                ' Names are shown in angle brackets, so a variable "count" appears as "<count>".
                ' Local variables come before shared ones, and a name in both lists appears twice.
                cmbReadVarname.Items.Add("<" & varItem.varName & ">")
            Next
        End If

        If gVariablesShared IsNot Nothing Then
            ' ADD SHARED VARIABLES
            For Each varItem As clsVariable In gVariablesShared
                cmbReadVarname.Items.Add("<" & varItem.varName & ">")
            Next
        End If
    End Sub

    Private Sub RefreshVariables()
        Try
            ' The current text is saved before LoadVariables clears the items, because clearing
            ' can also clear the text.
            Dim sSel As String = cmbReadVarname.Text
            LoadVariables()
            ' This parses as (sSel = "") = False, meaning "not empty". Plain And evaluates both
            ' sides.
            If sSel = "" = False And cmbReadVarname.Items.Contains(sSel) = True Then
                cmbReadVarname.Text = sSel
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub frmCommandRegEdit_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        LoadVariables()

        ' DEFAULTS
        cmbWriteType.Text = "String"

        ' gData(0) through gData(9) are read without a length check, so gData needs at least 10
        ' entries. A value outside "1" to "5" leaves opt1 to opt5 all unchecked.
        Select Case gData(0)
            Case "1" : opt1.Checked = True
            Case "2" : opt2.Checked = True
            Case "3" : opt3.Checked = True
            Case "4" : opt4.Checked = True
            Case "5" : opt5.Checked = True
        End Select
        If gData(1) = "" = False Then txtKey.Text = gData(1)

        Select Case gData(2)
            Case "READ" : optRead.Checked = True
            Case "WRITE" : optWrite.Checked = True
            Case "DELETE" : optDelete.Checked = True
            Case "DELETESUBKEY" : optDeleteSubkey.Checked = True
            ' Any unknown or empty action falls back to READ.
            Case Else : optRead.Checked = True
        End Select

        ' READ
        txtReadKeyname.Text = gData(3)
        If gData(4) = "" = False Then
            ' A stored variable is restored only if it is still in the list. For example, a saved
            ' "<count>" stays blank once count no longer exists.
            If cmbReadVarname.Items.Contains(gData(4)) Then
                cmbReadVarname.Text = gData(4)
            End If
        End If

        ' WRITE
        txtWriteName.Text = gData(5)
        ' This replaces the "String" default with the stored type, even when the stored type is
        ' empty.
        cmbWriteType.Text = gData(6)
        txtWriteValue.Text = gData(7)

        ' DELETE
        txtDeleteKeyname.Text = gData(8)

        ' DELETE SUBKEY
        txtSubkeyName.Text = gData(9)
        ' An array with only 10 entries leaves chkDeleteTree unchecked.
        If gData.Length > 10 AndAlso gData(10) = "1" Then chkDeleteTree.Checked = True

    End Sub

    Private Sub cmdOk_Click(sender As Object, e As EventArgs) Handles cmdOk.Click
        ' CHECK CONDITIONS
        If txtKey.Text = "" Then
            ErrorProvider1.SetError(txtKey, "Key not configured!")
            Exit Sub
        Else
            ErrorProvider1.SetError(txtKey, "")
        End If

        ' ReDim without Preserve discards the old values and makes slots 0 to 10. This runs only
        ' after the key check passes, so a failed check leaves gData unchanged.
        ReDim gData(10)

        ' If none of opt1 to opt5 is checked, gData(0) stays Nothing.
        If opt1.Checked Then gData(0) = "1" Else If opt2.Checked Then gData(0) = "2" Else If opt3.Checked Then gData(0) = "3" Else If opt4.Checked Then gData(0) = "4" Else If opt5.Checked Then gData(0) = "5"
        gData(1) = txtKey.Text
        ' When Read, Write and Delete are all unchecked, the action defaults to DELETESUBKEY.
        If optRead.Checked Then gData(2) = "READ" Else If optWrite.Checked Then gData(2) = "WRITE" Else If optDelete.Checked Then gData(2) = "DELETE" Else gData(2) = "DELETESUBKEY"

        ' READ
        gData(3) = txtReadKeyname.Text
        ' The text is saved with its angle brackets, so the Contains check at load can match it.
        gData(4) = cmbReadVarname.Text

        ' WRITE
        gData(5) = txtWriteName.Text
        gData(6) = cmbWriteType.Text
        gData(7) = txtWriteValue.Text

        ' DELETE
        gData(8) = txtDeleteKeyname.Text

        ' DELETE SUBKEY
        gData(9) = txtSubkeyName.Text
        If chkDeleteTree.Checked Then gData(10) = "1" Else gData(10) = "0"

        ' Setting DialogResult closes a dialog shown with ShowDialog and reports OK to the caller.
        Me.DialogResult = DialogResult.OK
    End Sub

    Private Sub cmdCancel_Click(sender As Object, e As EventArgs) Handles cmdCancel.Click
        Me.DialogResult = DialogResult.Cancel
    End Sub

    ''' <summary>
    ''' The panel handlers do not test Checked, so each one runs both when its option is checked and
    ''' when it is unchecked.
    ''' </summary>
    Private Sub optRead_CheckedChanged(sender As Object, e As EventArgs) Handles optRead.CheckedChanged
        panelREAD.Visible = True
        panelWRITE.Visible = False
        panelDELETE.Visible = False
        panelDELETESUBKEY.Visible = False
    End Sub

    Private Sub optWrite_CheckedChanged(sender As Object, e As EventArgs) Handles optWrite.CheckedChanged
        panelREAD.Visible = False
        panelWRITE.Visible = True
        panelDELETE.Visible = False
        panelDELETESUBKEY.Visible = False
    End Sub

    Private Sub optDelete_CheckedChanged(sender As Object, e As EventArgs) Handles optDelete.CheckedChanged
        panelREAD.Visible = False
        panelWRITE.Visible = False
        panelDELETE.Visible = True
        panelDELETESUBKEY.Visible = False
    End Sub

    Private Sub optDeleteSubkey_CheckedChanged(sender As Object, e As EventArgs) Handles optDeleteSubkey.CheckedChanged
        panelREAD.Visible = False
        panelWRITE.Visible = False
        panelDELETE.Visible = False
        panelDELETESUBKEY.Visible = True
    End Sub

    Private Sub picDeleteKeyname_MouseDown(sender As Object, e As MouseEventArgs) Handles picDeleteKeyname.MouseDown
        txtDeleteKeyname.Focus()
        ' The related text box gets focus before the popup menu opens at the click position on the
        ' picture.
        ContextPopupMenu(Me).Show(sender, e.Location)
    End Sub

    Private Sub picKey_MouseDown(sender As Object, e As MouseEventArgs) Handles picKey.MouseDown
        txtKey.Focus()
        ContextPopupMenu(Me).Show(sender, e.Location)
    End Sub

    Private Sub picReadKeyname_MouseDown(sender As Object, e As MouseEventArgs) Handles picReadKeyname.MouseDown
        txtReadKeyname.Focus()
        ContextPopupMenu(Me).Show(sender, e.Location)
    End Sub

    Private Sub picSubkeyName_MouseDown(sender As Object, e As MouseEventArgs) Handles picSubkeyName.MouseDown
        txtSubkeyName.Focus()
        ContextPopupMenu(Me).Show(sender, e.Location)
    End Sub

    Private Sub picWriteName_MouseDown(sender As Object, e As MouseEventArgs) Handles picWriteName.MouseDown
        txtWriteName.Focus()
        ContextPopupMenu(Me).Show(sender, e.Location)
    End Sub

    Private Sub picWriteType_MouseDown(sender As Object, e As MouseEventArgs) Handles picWriteType.MouseDown
        ' Focusing the combo box can change its selection, so the start and length are saved and
        ' put back.
        With cmbWriteType
            Dim iSelectionStart As Integer = .SelectionStart
            Dim iSelectionLength As Integer = .SelectionLength
            .Focus()
            .SelectionStart = iSelectionStart
            .SelectionLength = iSelectionLength
        End With
        ContextPopupMenu(Me).Show(sender, e.Location)
    End Sub

    Private Sub picWriteValue_MouseDown(sender As Object, e As MouseEventArgs) Handles picWriteValue.MouseDown
        txtWriteValue.Focus()
        ContextPopupMenu(Me).Show(sender, e.Location)
    End Sub

    Private Sub cmdReloadVariables_Click(sender As Object, e As EventArgs) Handles cmdReloadVariables.Click
        ' This rebuilds the list while keeping the current choice if that name still exists.
        RefreshVariables()
    End Sub
End Class
