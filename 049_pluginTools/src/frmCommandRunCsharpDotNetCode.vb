' Edits a C# script and two option flags, exchanging them with the caller through the shared gData
' array. Load applies an optional syntax definition and default script from the startup folder,
' then lets non-empty gData entries override them; OK writes the script and "1"/"0" flags back
' before closing.
Imports ComponentFactory.Krypton.Toolkit

Friend Class frmCommandRunCsharpDotNetCode

  Private Sub frmCommandRunCsharpDotNetCode_Load(sender As Object, e As EventArgs) Handles Me.Load
    If FileExists(Application.StartupPath & "\Lexer.CSharp.xml") = True Then
      rtScript.Document.LoadLanguageFromXml(Application.StartupPath & "\Lexer.CSharp.xml", 0)
    End If
    If FileExists(Application.StartupPath & "\DefaultScript.cs") = True Then
      rtScript.Text = System.IO.File.ReadAllText(Application.StartupPath & "\DefaultScript.cs")
    End If

    ' A stored script replaces any default script loaded above.
    If gData(0) <> "" Then
      rtScript.Text = Replace(Replace(gData(0), MASTER_SEP_9, vbNewLine), MASTER_SEP_6, vbCrLf)
    End If
    If gData(1) <> "" Then
      ' The string "1" or "0" converts implicitly to True or False.
      chkShowScript.Checked = gData(1)
    End If
    If gData(2) <> "" Then
      chkTriggerError.Checked = gData(2)
    End If
  End Sub

  Private Sub cmdCancel_Click(sender As Object, e As EventArgs) Handles cmdCancel.Click
    DialogResult = System.Windows.Forms.DialogResult.Cancel
  End Sub

  Private Sub cmdOk_Click(sender As Object, e As EventArgs) Handles cmdOk.Click
    ' Resizes gData to exactly three slots (0 to 2), discarding earlier contents.
    ReDim gData(2)
    gData(0) = Replace(rtScript.Text, vbNewLine, MASTER_SEP_9)
    If chkShowScript.Checked = True Then
      gData(1) = "1"
    Else
      gData(1) = "0"
    End If
    If chkTriggerError.Checked = True Then
      gData(2) = "1"
    Else
      gData(2) = "0"
    End If
    DialogResult = System.Windows.Forms.DialogResult.OK
  End Sub

  Private Sub cmdBrowseSource_Click(sender As Object, e As EventArgs) Handles cmdBrowseSource.Click
    With OpenFileDialog
      If .ShowDialog = System.Windows.Forms.DialogResult.OK Then
        ' Reads with the system's default code page.
        Using sr As New System.IO.StreamReader(.FileName, System.Text.Encoding.Default)
          rtScript.Text = sr.ReadToEnd
        End Using
      End If
    End With
  End Sub

  Private Sub picScript_MouseDown(sender As Object, e As MouseEventArgs) Handles picScript.MouseDown
    rtScript.Focus()
    ContextPopupMenu(Me).Show(sender, e.Location)
  End Sub

End Class
