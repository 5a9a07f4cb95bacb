' Lets the user set up a PDF restriction-removal command through the shared gData array: the Load
' handler fills the controls from gData(0) to gData(2), and the OK handler checks the source path
' and writes all three values back before closing with OK.
Imports System.IO

Friend Class frmCommandPDFRemoveRestrictions
    Public Sub New()
        InitializeComponent()
    End Sub

    '------------------------------------------------------------------------------------------
    ' Methoden zu diesem Formular
    ' 
    Private Sub frmCommandPDFRemoveRestrictions_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        txtSourcefile.Text = gData(0)

        ' An empty entry leaves the checkbox at its designer default; otherwise CBool turns the
        ' stored "1" or "0" written by cmdOk_Click into a Boolean.
        If gData(1) <> "" Then chkBackup.Checked = CBool(gData(1))
        txtPassword.Text = gData(2)
    End Sub

    Private Sub cmdCancel_Click(sender As Object, e As EventArgs) Handles cmdCancel.Click
        Me.DialogResult = DialogResult.Cancel
    End Sub

    Private Sub cmdOk_Click(sender As Object, e As EventArgs) Handles cmdOk.Click

        ' ist der Speicherort korrekt gefüllt?
        If txtSourcefile.Text = "" Then
            ErrorProvider1.SetError(txtSourcefile, "Source file not configured!")
            Exit Sub
        Else
            ErrorProvider1.SetError(txtSourcefile, "")
        End If

        ' Daten zurückschreiben
        ReDim gData(2)
        gData(0) = txtSourcefile.Text
        If chkBackup.Checked Then
            gData(1) = "1"
        Else
            gData(1) = "0"
        End If
        ' The password is stored with a fixed suffix appended.
        gData(2) = txtPassword.Text & "_$PW$_"

        Me.DialogResult = DialogResult.OK
    End Sub

    Private Sub cmdBrowseSource_Click(sender As Object, e As EventArgs) Handles cmdBrowseSource.Click
        With OpenFileDialog1
            .Filter = "PDF files|*.pdf|All files|*.*"
            ' Only a non-empty path with no invalid characters seeds the dialog's folder and file
            ' name, because the Path calls can throw on invalid characters.
            If (txtSourcefile.Text <> "" And txtSourcefile.Text.IndexOfAny(IO.Path.GetInvalidPathChars()) < 0) Then
                .InitialDirectory = Path.GetDirectoryName(txtSourcefile.Text)
                .FileName = Path.GetFileName(txtSourcefile.Text)
            Else
                .FileName = ""
            End If
            If (.ShowDialog = System.Windows.Forms.DialogResult.OK) Then txtSourcefile.Text = .FileName
        End With

    End Sub

    Private Sub picSource_MouseDown(sender As Object, e As MouseEventArgs) Handles picSource.MouseDown
        ' Kontextmenü aufrufen
        Dim _control As Control

        _control = CType(sender, Control)
        ' The source text box gets focus before the menu opens at the click point, which is given
        ' in the clicked control's coordinates.
        txtSourcefile.Focus()
        ContextPopupMenu(Me).Show(_control, e.Location)
    End Sub
End Class
