''' <summary>
''' Edits the settings for an Access database compaction command and exchanges them with the caller
''' through the shared gData array. Load reads five slots: the database path, a "1"/"0" enable flag,
''' the days, the expression, and the engine choice. OK validates the inputs first and only then
''' rebuilds gData. A failed check therefore leaves the incoming values untouched and DialogResult
''' unset. Picture boxes beside the inputs focus their field and open the shared context menu.
''' </summary>
Friend Class frmCommandDBcompact

    Private Sub frmCommandDBcompact_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Me.txtSourcefile.Text = gData(0)

        ' The flag is parsed as an integer, so "1" checks the box and "0" clears it. An empty slot
        ' keeps the designer default.
        If Not (gData(1) = "") Then
            Me.chkEnable.Checked = CBool(Integer.Parse(gData(1)))
        End If

        If Not (gData(2) = "") Then
            Me.txtDays.Text = gData(2)
        End If

        If Not (gData(3) = "") Then
            Me.txtExpression.Text = gData(3)
        End If

        ' Any value other than "DAO", including an empty slot, selects the Jet option. This
        ' matches OK writing "JETENGINE" for that choice.
        If gData(4) = "DAO" Then
            Me.optDAO.Checked = True
        Else
            Me.optJet.Checked = True
        End If


    End Sub

    Private Sub cmdOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOk.Click

        If Me.txtSourcefile.Text = "" Then
            Me.ErrorProvider1.SetError(Me.txtSourcefile, "MS-Access database not configured!")
            Exit Sub
        Else
            Me.ErrorProvider1.SetError(Me.txtSourcefile, "")
        End If

        ' Days and expression are required only when the option is enabled. Each failed check sets
        ' its error and returns before gData changes.
        If Me.chkEnable.Checked Then
            If Me.txtDays.Text = "" Then
                Me.ErrorProvider1.SetError(Me.txtDays, "Purge days not configured!")
                Exit Sub
            Else
                Me.ErrorProvider1.SetError(Me.txtDays, "")
            End If


            If Me.txtExpression.Text = "" Then
                Me.ErrorProvider1.SetError(Me.txtExpression, "Expression not configured!")
                Exit Sub
            Else
                Me.ErrorProvider1.SetError(Me.txtExpression, "")
            End If
        End If

        ' ReDim without Preserve discards the old contents and leaves indices 0 to 4, all of which
        ' are refilled below.
        ReDim gData(4)

        gData(0) = Me.txtSourcefile.Text
        If Me.chkEnable.Checked Then
            gData(1) = "1"
        Else
            gData(1) = "0"
        End If

        gData(2) = Me.txtDays.Text
        gData(3) = Me.txtExpression.Text
        If Me.optDAO.Checked Then
            gData(4) = "DAO"
        Else
            gData(4) = "JETENGINE"
        End If

        Me.DialogResult = Windows.Forms.DialogResult.OK

    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub

    Private Sub cmdBrowseSource_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBrowseSource.Click

        With Me.OpenFileDialog1
            .Filter = "Access Database files (*.mdb;*.accdb)|*.mdb;*.accdb|All files (*.*)|*.*"

            ' The folder and name are preset only for non-empty text without invalid path
            ' characters, which the path helpers would reject.
            If Me.txtSourcefile.Text <> "" And Me.txtSourcefile.Text.IndexOfAny(IO.Path.GetInvalidPathChars()) < 0 Then
                .InitialDirectory = IO.Path.GetDirectoryName(Me.txtSourcefile.Text)
                .FileName = IO.Path.GetFileName(Me.txtSourcefile.Text)
            Else
                .FileName = ""
            End If

            If .ShowDialog = Windows.Forms.DialogResult.OK Then
                Me.txtSourcefile.Text = .FileName
            End If
        End With

    End Sub

    Private Sub chkEnable_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkEnable.CheckedChanged
        ' Because Load may change Checked, this handler also syncs navMain with the loaded flag.
        Me.navMain.Enabled = Me.chkEnable.Checked
    End Sub

    Private Sub picDatabase_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picDatabase.MouseDown
        Me.txtSourcefile.Focus()
        ' The matching text box takes focus before the menu appears at the click point.
        ContextPopupMenu(Me).Show(CType(sender, Control), e.Location)
    End Sub

    Private Sub picDays_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picDays.MouseDown
        Me.txtDays.Focus()
        ContextPopupMenu(Me).Show(CType(sender, Control), e.Location)
    End Sub

    Private Sub picExpression_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picExpression.MouseDown
        Me.txtExpression.Focus()
        ContextPopupMenu(Me).Show(CType(sender, Control), e.Location)
    End Sub

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub

End Class
