' Edits the stored settings of a command that runs a VB.NET script. On load, the form applies the
' syntax definition and default script if those files exist, then lets non-empty gData entries
' override them: the script in slot 0 and two "1"/"0" flags in slots 1 and 2. OK writes all three
' slots back, while Cancel leaves gData unchanged.
#Region "Imports"

Imports System.IO

#End Region ' Imports

Friend Class frmCommandRunVBdotnetCode

    Private Sub frmCommandRunVBdotnetCode_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        'LOAD THE SYNTAXEDITOR XML LANGUAGE DEFINITION
        If FileExists(Application.StartupPath & "\Lexer.VBDotNet.xml") Then
            rtScript.Document.LoadLanguageFromXml(Application.StartupPath & "\Lexer.VBDotNet.xml", 0)
        End If

        ' LOAD DEFAULT SCRIPT
        Dim cPath As String = Application.StartupPath & "\DefaultScript.vb"
        ' The default script loads first, so a stored script in gData(0) replaces it, and without
        ' one it stays.
        If FileExists(cPath) Then
            rtScript.Text = File.ReadAllText(cPath)
        End If

        ' LOAD COMMAND-SCRIPT
        If gData(0) <> "" Then
            ' Both separators become line breaks, so scripts stored with either one load, though
            ' cmdOk writes only MASTER_SEP_9.
            rtScript.Text = Replace(Replace(gData(0), MASTER_SEP_9, vbCrLf), MASTER_SEP_6, vbCrLf)
        End If
        If gData(1) <> "" Then
            chkShowScript.Checked = CBool(gData(1))
        End If

        If gData(2) <> "" Then
            chkTriggerError.Checked = CBool(gData(2))
        End If

    End Sub

    Private Sub cmdCancel_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdCancel.Click
        DialogResult = DialogResult.Cancel
    End Sub

    Private Sub cmdOk_Click(ByVal sender As Object, ByVal e As EventArgs) Handles cmdOk.Click
        'STORE COMMAND DATA
        ReDim gData(2)
        gData(0) = Replace(rtScript.Text, vbCrLf, MASTER_SEP_9)
        If chkShowScript.Checked Then
            gData(1) = "1"
        Else
            gData(1) = "0"
        End If
        If chkTriggerError.Checked Then
            gData(2) = "1"
        Else
            gData(2) = "0"
        End If
        DialogResult = DialogResult.OK
    End Sub

    Private Sub cmdBrowseSource_Click(sender As Object, e As EventArgs) Handles cmdBrowseSource.Click
        With OpenFileDialog
            If .ShowDialog = Windows.Forms.DialogResult.OK Then
                Using sr As New StreamReader(.FileName, System.Text.Encoding.Default)
                    rtScript.Text = sr.ReadToEnd
                End Using
            End If
        End With

    End Sub

    Private Sub picScript_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picScript.MouseDown
        Dim cm As ContextMenuStrip

        rtScript.Focus()
        cm = modPopupMenus.ContextPopupMenu(Me)
        ' The menu opens at the click point, relative to the clicked control.
        cm.Show(CType(sender, Control), e.Location)
    End Sub

End Class
