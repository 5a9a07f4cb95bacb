''' <summary>
''' Edits the settings of a run-VBScript command kept in the shared gData array. Load fills the
''' script editor, the UI and show-script checkboxes and the timeout box from slots 0–3, and OK
''' writes them back to the same slots. Script line breaks are stored as MASTER_SEP_9 and restored
''' on load, where MASTER_SEP_6 also becomes a line break. Checkbox states are stored as "1" or "0".
''' </summary>
Friend Class frmCommandRunVBscript

    Private Sub frmCommandRunVBscript_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' Highlighting is loaded only if the definition file exists next to the program; otherwise
        ' the editor still works, just unhighlighted.
        Dim sFile = Application.StartupPath & "\Lexer.VBScript.xml"
        If FileExists(sFile) Then
            rtScript.Document.LoadLanguageFromXml(sFile, 0)
        End If

        ' This header is only a default; any saved script in gData(0) replaces it below.
        rtScript.Text = "'" & vbCrLf & "' RunVBscript" & vbCrLf & "'" & vbCrLf

        If gData(0) <> "" Then
            rtScript.Text = Replace(Replace(gData(0), MASTER_SEP_9, vbCrLf), MASTER_SEP_6, vbCrLf)
        End If
        ' The saved "1" or "0" text converts implicitly to the Boolean; an empty slot keeps the
        ' designer default.
        If gData(1) <> "" Then chkAllowUI.Checked = gData(1)
        If gData(2) <> "" Then txtTimeout.Text = (gData(2))
        If gData(3) <> "" Then chkShowScript.Checked = gData(3)

    End Sub

    Private Sub cmdOk_Click(sender As Object, e As EventArgs) Handles cmdOk.Click

        ' ReDim without Preserve clears all earlier slots, so each of the four values must be
        ' rewritten below.
        ReDim gData(3)
        gData(0) = Replace(rtScript.Text, vbCrLf, MASTER_SEP_9)
        If chkAllowUI.Checked Then gData(1) = "1" Else gData(1) = "0"
        gData(2) = txtTimeout.Text
        If chkShowScript.Checked Then gData(3) = "1" Else gData(3) = "0"

        Me.DialogResult = System.Windows.Forms.DialogResult.OK

    End Sub

    Private Sub cmdCancel_Click(sender As Object, e As EventArgs) Handles cmdCancel.Click

        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel

    End Sub

    Private Sub picTimeout_MouseDown(sender As System.Object, e As System.Windows.Forms.MouseEventArgs) Handles picTimeout.MouseDown

        txtTimeout.Focus()
        ' Focus moves first so the popup menu's actions apply to the timeout box.
        ContextPopupMenu(Me).Show(sender, e.Location)

    End Sub

    Private Sub picScript_MouseDown(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles picScript.MouseDown

        rtScript.Focus()
        ContextPopupMenu(Me).Show(sender, e.Location)

    End Sub

    ' *** Import From File button code
    Private Sub cmdBrowseSource_Click(sender As System.Object, e As System.EventArgs) Handles cmdBrowseSource.Click

        With OpenFileDialog

            If .ShowDialog = Windows.Forms.DialogResult.OK Then
                ' The file is read with the system's default ANSI code page, and its contents
                ' replace the editor text entirely.
                Using sr = New IO.StreamReader(.FileName, System.Text.Encoding.Default)
                    rtScript.Text = sr.ReadToEnd()
                End Using
            End If

        End With

    End Sub

End Class
