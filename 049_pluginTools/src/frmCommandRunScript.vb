' Edits a script command in C# or VB. On load it applies syntax definitions and default scripts
' found beside the executable, then overlays saved settings from gData, where multi-line text is
' stored with line breaks replaced by MASTER_SEP_9. On OK it rebuilds gData in the same five-slot
' order and returns DialogResult.OK. The two option buttons choose which editor panel is in front
' and which editor a browsed file fills.
Imports System.IO

Public Class frmCommandRunScript
    Private Sub frmCommandRunScript_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        If FileExists(Application.StartupPath + "\Lexer.CSharp.xml") Then rtC.Document.LoadLanguageFromXml(Application.StartupPath + "\Lexer.CSharp.xml", 0)
        If FileExists(Application.StartupPath + "\DefaultScript.cs") Then rtC.Text = File.ReadAllText(Application.StartupPath + "\DefaultScript.cs")

        If FileExists(Application.StartupPath + "\Lexer.VBDotNet.xml") Then rtVB.Document.LoadLanguageFromXml(Application.StartupPath + "\Lexer.VBDotNet.xml", 0)
        If FileExists(Application.StartupPath + "\DefaultScript.vb") Then rtVB.Text = File.ReadAllText(Application.StartupPath + "\DefaultScript.vb")

        ' Saved values run after the default script files, so they override them, while an empty
        ' slot keeps the default.
        If gData(0) <> "" Then rtC.Text = Replace(gData(0), MASTER_SEP_9, vbNewLine)
        ' These slots hold "1" or "0" as written by cmdOk_Click and are converted to Boolean on
        ' assignment.
        If gData(1) <> "" Then chkShowScript.Checked = gData(1)
        If gData(2) <> "" Then chkTriggerError.Checked = gData(2)

        ' Any value other than "VB", including an empty one, selects C#.
        Select Case gData(3)
            Case "VB"
                optVB.Checked = True
            Case Else
                optC.Checked = True
        End Select
        If gData(4) <> "" Then rtVB.Text = Replace(gData(4), MASTER_SEP_9, vbNewLine)

    End Sub

    Private Sub cmdCancel_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdCancel.Click

        Me.DialogResult = DialogResult.Cancel

    End Sub

    Private Sub cmdOk_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdOk.Click

        'tag the variables

        ReDim gData(4)

        gData(0) = Replace(rtC.Text, vbNewLine, MASTER_SEP_9)
        If chkShowScript.Checked Then gData(1) = "1" Else gData(1) = "0"
        If chkTriggerError.Checked Then gData(2) = "1" Else gData(2) = "0"
        ' If neither option is checked, gData(3) stays Nothing.
        If optC.Checked Then gData(3) = "C" Else If optVB.Checked Then gData(3) = "VB"
        gData(4) = Replace(rtVB.Text, vbNewLine, MASTER_SEP_9)

        Me.DialogResult = DialogResult.OK

    End Sub

    Private Sub optC_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles optC.CheckedChanged

        panelC.BringToFront()

    End Sub

    Private Sub optVB_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles optVB.CheckedChanged

        panelVB.BringToFront()

    End Sub

    Private Sub picC_MouseDown(ByVal sender As Object, ByVal e As MouseEventArgs) Handles picC.MouseDown

        rtC.Focus()
        ContextPopupMenu(Me).Show(sender, e.Location)

    End Sub

    Private Sub picVB_MouseDown(ByVal sender As Object, ByVal e As MouseEventArgs) Handles picVB.MouseDown

        rtVB.Focus()
        ContextPopupMenu(Me).Show(sender, e.Location)

    End Sub

    Private Sub cmdBrowseSource_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdBrowseSource.Click

        'browse to a source file to execute

        Dim dlg As System.Windows.Forms.OpenFileDialog = OpenFileDialog

        If dlg.ShowDialog() = DialogResult.OK Then 'the file has been selected, we can process 

            ' The file is read with the system default encoding into the editor of the selected
            ' language.
            Using sr = New StreamReader(dlg.FileName, System.Text.Encoding.Default)
                If optC.Checked Then
                    rtC.Text = sr.ReadToEnd
                ElseIf optVB.Checked Then
                    rtVB.Text = sr.ReadToEnd
                End If
            End Using

        End If

    End Sub
End Class
