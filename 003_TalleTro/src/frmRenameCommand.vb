' Renames one diagram element held in lNode, treating it as a command node, a pool or a daemon
' depending on nType. When the form is shown, a node's stored label is unpacked into the editable
' text: the ":index" suffix, a leading "!" disabled marker and a leading "(command)" prefix are
' removed, and the result is kept as orgLabel. DoOK rebuilds the full label from the edited text
' in the reverse order, marks the document changed and closes with OK. lNode and nType must be set
' before the form is shown.
Imports TalleTro.modManagerCommon
Imports MindFusion.Diagramming

Public Class frmRenameCommand

    ''' <summary>
    ''' Typed as Object, so Label, Command, CommandIndex and CommandData are resolved late, at run
    ''' time.
    ''' </summary>
    Friend lNode As Object
    Dim cLabel As String = ""
    Dim orgLabel As String = ""
    ''' <summary>
    ''' Cleared in the Shown handler when the label began with "!", so that DoOK can put the marker
    ''' back.
    ''' </summary>
    Dim bEnabled As Boolean = True
    Friend nType As String = "node"

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub

    Private Sub cmdOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOk.Click
        DoOK()
    End Sub

    Private Sub DoOK()
        Dim vC As String = txtLabel.Text
        ' If the text is unchanged, the label is left alone, but the document is still marked
        ' changed and the dialog still returns OK.
        If vC <> orgLabel Then
            Select Case nType
                Case "node"
                    If vC <> "" Then
                        ' For example, command "Run" with text "abc" gives "(Run)", a line break,
                        ' then "abc". Empty text gives just "Run".
                        lNode.Label = "(" & lNode.Command & ")" & vbCrLf & vC
                    Else
                        lNode.Label = lNode.Command
                    End If
                    ' The ":index" suffix is added before the "!" prefix. This mirrors the Shown
                    ' handler, which strips the suffix first and the marker second.
                    If gShowIdent Then
                        If lNode.CommandIndex <> -1 Then
                            lNode.Label = lNode.Label & ":" & lNode.CommandIndex.ToString
                        End If
                    End If
                    If Not bEnabled Then
                        lNode.Label = "!" & lNode.Label
                    End If
                Case "pool"
                    Dim p As IconNode
                    For Each p In frmMain.diaPool.Nodes
                        ' Finding a duplicate name only shows a warning, once per matching pool.
                        ' The rename below is still applied.
                        If p.Command = "pool" And p.CommandIndex <> lNode.CommandIndex Then
                            If p.Label = vC Then
                                MessageBox.Show("Another Pool already has the same name!", "Rename Pool", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
                            End If
                        End If
                    Next
                    lNode.Label = vC
                Case "daemon"
                    ' The index is padded to two digits, so 7 becomes "(Daemon #07)".
                    lNode.Label = "(Daemon #" & lNode.CommandIndex.ToString.PadLeft(2, "0"c) & ")" & vbCrLf & vC
                    lNode.CommandData = vC
            End Select
        End If

        gDocument.Changed()
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    Private Sub frmRenameCommand_Shown(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Shown
        Select Case nType
            Case "node"
                Text = "Rename Command"
                bEnabled = True
                If gShowIdent Then
                    cLabel = ""
                    If lNode.Label <> "" Then
                        'Determine if this is a trigger
                        If TypeOf (lNode) Is IconNodeTrigger OrElse lNode.CommandIndex = -1 Then
                            cLabel = lNode.Label
                        Else
                            ' Rejoins every colon-separated piece except the last, so only the
                            ' final suffix is dropped. For example, "a:b:3" becomes "a:b".
                            For nn As Integer = 0 To lNode.Label.Split(":"c).Length - 2
                                cLabel = cLabel & lNode.Label.Split(":"c)(nn) & ":"
                            Next
                            If cLabel.Length > 0 Then cLabel = cLabel.Substring(0, cLabel.Length - 1)
                        End If
                    End If
                Else
                    cLabel = lNode.Label
                End If
                If cLabel <> "" Then
                    If cLabel.Substring(0, 1) = "!" Then
                        bEnabled = False
                        If cLabel.Length > 0 Then cLabel = cLabel.Substring(1, cLabel.Length - 1)
                    End If
                End If

                ' Strip the label name of any command reference at the beginning of the label
                ' e.g. (Command Name)
                If cLabel.Contains("(" & lNode.Command & ")") Then
                    ' Skips the prefix plus two more characters for the line break. This assumes
                    ' the prefix sits at the start of the label.
                    cLabel = cLabel.Substring(("(" & lNode.Command & ")").Length + 2, cLabel.Length - ("(" & lNode.Command & ")").Length - 2)
                End If
                orgLabel = cLabel
                txtLabel.Text = cLabel
            ' Pools and daemons get only a title here. Their text box is not prefilled and
            ' orgLabel is not set from the label.
            Case "pool"
                Text = "Rename Pool"
            Case "daemon"
                Text = "Rename Daemon"
        End Select

        txtLabel.SelectAll()
        txtLabel.Focus()
    End Sub

    Private Sub txtLabel_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtLabel.KeyDown
        If e.KeyCode = Keys.Enter Then
            e.Handled = True
            DoOK()
        ElseIf e.KeyCode = Keys.Escape Then
            e.Handled = True
            Me.DialogResult = Windows.Forms.DialogResult.Cancel
        End If
    End Sub

    Private Sub cmdClear_Click(sender As Object, e As EventArgs) Handles cmdClear.Click
        txtLabel.Text = ""
        ' Clearing commits the empty text at once. For a node, this makes the label fall back to
        ' the bare command name.
        DoOK()
    End Sub
End Class
