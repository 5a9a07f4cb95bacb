' Edits the settings of a RunJscript command, which are exchanged with the caller through the
' shared gData array: index 0 holds the script, 1 the allow-UI flag, 2 the timeout text and 3 the
' show-script flag. Load fills the controls from gData. OK rewrites all four entries and returns
' DialogResult.OK, while Cancel leaves gData untouched.
#Region "Imports"
Imports System.Xml

Imports System.IO
Imports System.IO.Compression

Imports System.Xml.Schema
#End Region

Friend Class frmCommandRunJscript
    Private Sub frmCommandRunJscript_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Syntax highlighting is applied only when the lexer file sits beside the executable.
        If FileExists(Application.StartupPath & "\Lexer.JScript.xml") Then
            rtScript.Document.LoadLanguageFromXml(Application.StartupPath & "\Lexer.JScript.xml", 0)
        End If

        ' Placeholder header, kept only when no stored script exists.
        rtScript.Text = "//" & vbNewLine &
                        "// RunJscript" & vbNewLine &
                        "//" & vbNewLine

        ' gData must already hold at least four entries here. Stored line breaks may use either
        ' separator, and both become real newlines.
        If gData(0) <> "" Then
            rtScript.Text = Replace(Replace(gData(0), MASTER_SEP_9, vbNewLine), MASTER_SEP_6, vbNewLine)
        End If
        ' The "1"/"0" strings written by OK convert back to True/False through VB's
        ' string-to-Boolean conversion.
        If gData(1) <> "" Then chkAllowUI.Checked = gData(1)
        If gData(2) <> "" Then txtTimeout.Text = gData(2)
        If gData(3) <> "" Then chkShowScript.Checked = gData(3)
    End Sub

    Private Sub cmdCancel_Click(sender As Object, e As EventArgs) Handles cmdCancel.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
    End Sub

    Private Sub cmdOk_Click(sender As Object, e As EventArgs) Handles cmdOk.Click
        ' ReDim clears any earlier values before the four entries are rebuilt.
        ReDim gData(3)
        gData(0) = Replace(rtScript.Text, vbNewLine, MASTER_SEP_6)
        If chkAllowUI.Checked Then
            gData(1) = "1"
        Else
            gData(1) = "0"
        End If
        ' The timeout is stored as typed, with no validation.
        gData(2) = txtTimeout.Text
        If chkShowScript.Checked Then
            gData(3) = "1"
        Else
            gData(3) = "0"
        End If
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
    End Sub

    Private Sub cmdBrowseSource_Click(sender As Object, e As EventArgs) Handles cmdBrowseSource.Click
        With OpenFileDialog
            If .ShowDialog() = Windows.Forms.DialogResult.OK Then
                ' The file is read in the system default encoding and replaces the whole script.
                Using sr As StreamReader = New StreamReader(.FileName, System.Text.Encoding.Default)
                    rtScript.Text = sr.ReadToEnd
                End Using
            End If
        End With
    End Sub

    Private Sub picTimeout_MouseDown(sender As Object, e As MouseEventArgs) Handles picTimeout.MouseDown
        txtTimeout.Focus()
        Call ContextPopupMenu(Me).Show(sender, e.Location)
    End Sub

    Private Sub picScript_MouseDown(sender As Object, e As MouseEventArgs) Handles picScript.MouseDown
        rtScript.Focus()
        Call ContextPopupMenu(Me).Show(sender, e.Location)
    End Sub
End Class
