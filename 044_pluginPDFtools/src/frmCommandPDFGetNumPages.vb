''' <summary>
''' Edits the settings of a PDF page-count command. The Load handler reads the source file path from
''' gData(0) and the target variable from gData(1). The OK button writes both back into a fresh
''' two-element gData and closes with OK, while Cancel closes without touching gData. The variable
''' combo is filled from gVariables and gVariablesShared, with each name wrapped in angle brackets,
''' so a stored variable is reselected only when it matches one of those entries.
''' </summary>
Friend Class frmCommandPDFGetNumPages
    Public Sub New()
        ' This call is required by designer.
        InitializeComponent()
    End Sub
    Private Sub LoadVariables()
        Dim objVariable As clsVariable
        Try
            ' Clearing first lets the reload button rebuild the list without duplicates; an
            ' exception while reading either list is swallowed, keeping whatever entries were
            ' already added.
            cmbVarName.Items.Clear()
            'local
            If Not gVariables Is Nothing Then
                For Each objVariable In gVariables
                    cmbVarName.Items.Add("<" & objVariable.varName & ">")
                Next
            End If
            'shared
            If Not gVariablesShared Is Nothing Then
                For Each objSharedVariable As clsVariable In gVariablesShared
                    cmbVarName.Items.Add("<" & objSharedVariable.varName & ">")
                Next
            End If
        Catch ex As Exception
        End Try
    End Sub
    Private Sub RefreshVariables()
        Dim currSel As String
        Try
            ' The current text is saved before the list is rebuilt and restored only if the same
            ' bracketed name is still present.
            currSel = cmbVarName.Text
            LoadVariables()
            If currSel <> "" And cmbVarName.Items.Contains(currSel) Then
                cmbVarName.Text = currSel
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub frmCommandPDFGetNumPages_Load(sender As Object, e As EventArgs) Handles Me.Load
        LoadVariables()
        txtSourcefile1.Text = gData(0)
        If gData(1) <> "" Then
            ' For example, a stored "<total>" is reselected only if a local or shared variable
            ' named total exists.
            If cmbVarName.Items.Contains(gData(1)) Then
                cmbVarName.Text = gData(1)
            End If
        End If

    End Sub
    Private Sub cmdCancel_Click(sender As Object, e As EventArgs) Handles cmdCancel.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
    End Sub


    Private Sub cmdOk_Click(sender As Object, e As EventArgs) Handles cmdOk.Click
        'check input
        If txtSourcefile1.Text = "" Then
            ErrorProvider1.SetError(txtSourcefile1, "Source file not configured!")
            Exit Sub
        Else
            ErrorProvider1.SetError(txtSourcefile1, "")
        End If

        'set return values
        ReDim gData(1)
        gData(0) = txtSourcefile1.Text
        gData(1) = cmbVarName.Text

        Me.DialogResult = System.Windows.Forms.DialogResult.OK
    End Sub

    Private Sub cmdBrowseSource1_Click(sender As Object, e As EventArgs) Handles cmdBrowseSource1.Click
        With OpenFileDialog1
            .Filter = "PDF files|*.pdf|All files|*.*"
            ' The folder and file name are preset only when the path has no invalid characters,
            ' because the Path methods would throw on them.
            If txtSourcefile1.Text <> "" And txtSourcefile1.Text.IndexOfAny(IO.Path.GetInvalidPathChars()) < 0 Then
                .InitialDirectory = IO.Path.GetDirectoryName(txtSourcefile1.Text)
                .FileName = IO.Path.GetFileName(txtSourcefile1.Text)
            Else
                .FileName = "" 'rimuove ultima selezione
            End If

            If .ShowDialog() = DialogResult.OK Then
                txtSourcefile1.Text = .FileName
            End If
        End With
    End Sub

    Private Sub picSource1_MouseDown(sender As Object, e As MouseEventArgs) Handles picSource1.MouseDown
        txtSourcefile1.Focus()
        ContextPopupMenu(Me).Show(CType(sender, Control), e.Location)
    End Sub


    Private Sub cmdReloadVariables_Click(sender As Object, e As EventArgs) Handles cmdReloadVariables.Click
        RefreshVariables()
    End Sub

End Class
