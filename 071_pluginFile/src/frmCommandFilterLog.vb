' Dialog that edits five settings held in the shared gData array: the source log file, the search
' strings, the output file, the append flag and the regular-expression flag. Load copies gData
' into the controls. OK checks that the three text fields are filled, writes all five values back
' into gData and returns DialogResult.OK, while Cancel returns Cancel. Flags are stored as "1" or
' "0". Browse buttons fill the path boxes from file dialogs.
Imports System.IO

Friend Class frmCommandFilterLog
    Inherits System.Windows.Forms.Form

    Public Sub New()

        ' Dieser Aufruf ist für den Designer erforderlich.
        InitializeComponent()

        ' Fügen Sie Initialisierungen nach dem InitializeComponent()- Aufruf hinzu.

    End Sub


    ''' <summary>
    ''' gData must hold at least five entries before the form loads.
    ''' </summary>
    Private Sub frmCommandFilterLog_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        txtSourcefile.Text = gData(0)
        txtSearchStrings.Text = gData(1)
        txtOutputfile.Text = gData(2)
        ' A flag parses as an integer, and any nonzero value checks the box. An empty flag keeps
        ' the designer default, and non-numeric text throws.
        If gData(3) <> "" Then chkAppend.Checked = CBool(Integer.Parse(gData(3)))
        ' Setting chkRE.Checked raises chkRE_CheckedChanged, so the label matches the loaded mode.
        If gData(4) <> "" Then chkRE.Checked = CBool(Integer.Parse(gData(4)))

    End Sub

    ''' <summary>
    ''' Checks run source, output, then search strings. The first empty field is marked and stops
    ''' the checks, so a later field keeps its old mark until the earlier ones pass.
    ''' </summary>
    Private Sub cmdOk_Click(sender As Object, e As EventArgs) Handles cmdOk.Click

        'do the validation of necessary settings
        If txtSourcefile.Text = "" Then
            ErrorProvider1.SetError(txtSourcefile, "Logfile not configured!")
            Exit Sub
        Else
            ErrorProvider1.SetError(txtSourcefile, "")
        End If
        If txtOutputfile.Text = "" Then
            ErrorProvider1.SetError(txtOutputfile, "Outputfile not configured!")
            Exit Sub
        Else
            ErrorProvider1.SetError(txtOutputfile, "")
        End If
        If txtSearchStrings.Text = "" Then
            ErrorProvider1.SetError(txtSearchStrings, "Search-strings not configured!")
            Exit Sub
        Else
            ErrorProvider1.SetError(txtSearchStrings, "")
        End If

        ' ReDim without Preserve drops the old contents and leaves exactly five slots, indices 0
        ' to 4.
        ReDim gData(4)
        gData(0) = txtSourcefile.Text
        gData(1) = txtSearchStrings.Text
        gData(2) = txtOutputfile.Text
        If chkAppend.Checked = True Then
            gData(3) = "1"
        Else
            gData(3) = "0"
        End If
        If chkRE.Checked = True Then
            gData(4) = "1"
        Else
            gData(4) = "0"
        End If
        ' Setting DialogResult closes a modal form, and the caller then reads gData.
        Me.DialogResult = Windows.Forms.DialogResult.OK

    End Sub

    Private Sub cmdCancel_Click(sender As Object, e As EventArgs) Handles cmdCancel.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub

    Private Sub cmdBrowseSource_Click(sender As Object, e As EventArgs) Handles cmdBrowseSource.Click

        'browse for sourcefile
        With OpenFileDialog1
            .Filter = "Logfiles (*.log)|*.log|All files (*.*)|*.*"
            ' The current text seeds the dialog only if it is non-empty and has no invalid path
            ' characters, so GetDirectoryName is not given a bad path.
            If txtSourcefile.Text <> "" And txtSourcefile.Text.IndexOfAny(Path.GetInvalidPathChars()) < 0 Then
                .InitialDirectory = Path.GetDirectoryName(txtSourcefile.Text)
                .FileName = Path.GetFileName(txtSourcefile.Text)
            Else
                .FileName = ""
            End If

            If .ShowDialog = Windows.Forms.DialogResult.OK Then
                txtSourcefile.Text = .FileName
            End If

        End With

    End Sub

    Private Sub KryptonButton1_Click(sender As Object, e As EventArgs) Handles KryptonButton1.Click

        ' Same seeding as the source browse, but with a save dialog for the output file.
        With SaveFileDialog1
            .Filter = "All files (*.*)|*.*|Log files (*.log)|*.log"
            If txtOutputfile.Text <> "" And txtOutputfile.Text.IndexOfAny(Path.GetInvalidPathChars()) < 0 Then
                .InitialDirectory = Path.GetDirectoryName(txtOutputfile.Text)
                .FileName = Path.GetFileName(txtOutputfile.Text)
            Else
                .FileName = ""
            End If

            If .ShowDialog = Windows.Forms.DialogResult.OK Then
                txtOutputfile.Text = .FileName
            End If

        End With

    End Sub

    ''' <summary>
    ''' Focus moves to the source box before the menu opens at the click point inside the picture.
    ''' The other two picture handlers do the same for their boxes.
    ''' </summary>
    Private Sub picLogfile_MouseDown(sender As Object, e As MouseEventArgs) Handles picLogfile.MouseDown

        Me.txtSourcefile.Focus()
        ContextPopupMenu(Me).Show(CType(sender, Control), e.Location)

    End Sub

    Private Sub picOutputfile_MouseDown(sender As Object, e As MouseEventArgs) Handles picOutputfile.MouseDown

        Me.txtOutputfile.Focus()
        ContextPopupMenu(Me).Show(CType(sender, Control), e.Location)

    End Sub

    Private Sub picSearchStrings_MouseDown(sender As Object, e As MouseEventArgs) Handles picSearchStrings.MouseDown

        Me.txtSearchStrings.Focus()
        ContextPopupMenu(Me).Show(CType(sender, Control), e.Location)

    End Sub

    Private Sub chkRE_CheckedChanged(sender As Object, e As EventArgs) Handles chkRE.CheckedChanged

        ' The label says how the search text is read: one or more regular expressions, or plain
        ' strings separated by semicolons.
        If chkRE.Checked = True Then
            Me.lblInfo.Text = "Search regular-expression(s) :"
        Else
            Me.lblInfo.Text = "Search-strings (; separated) :"
        End If


    End Sub
End Class
