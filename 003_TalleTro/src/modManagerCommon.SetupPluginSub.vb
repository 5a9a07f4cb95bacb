' Checks plugin commands and candidate preset names against the global plugin and variable
' collections. It also wraps command editing so that errors are shown to the user rather than
' thrown. Each name check shows a warning for the first failure it finds and returns False.
Partial Module modManagerCommon

    Private Function isValidPlugin(ByVal strCommand As String) As Boolean
        Try
            ' The key is upper-cased before the lookup. A missing entry or a failed cast throws,
            ' which makes the function return False.
            Dim nItem As String = CType(gPlugins.Item(strCommand.ToUpper), clsPlugin).Command
            Return True
        Catch ex As Exception
            Return False
        End Try
    End Function

    Friend Function isValidPresetName(ByVal strName As String) As Boolean
        Dim strGoodChars As String = "abcdefghijklmnopqrstuvwxyzABCDEFGHIJKLMNOPQRSTUVWXYZ0123456789_-"

        ' Each character must appear in the allowed set. An empty name passes this loop, while "my
        ' preset" fails on the space.
        For nCount As Integer = 0 To strName.Length - 1
            If Not strGoodChars.Contains(strName.Substring(nCount, 1)) Then
                MessageBox.Show("Name contains illegal characters!" & vbNewLine & vbNewLine & _
                    "Valid chars. are a-Z, 0-9 and -_", "Attention", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Return False
            End If
        Next

        'does the variable already exist?
        For Each gVar As clsVariable In gVariables
            ' The comparison ignores case, so "Speed" clashes with an existing variable named
            ' "SPEED".
            If gVar.varName.ToUpper = strName.ToUpper Then
                MessageBox.Show("Name already exists as a variable!", "Attention", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Return False
            End If
        Next
        For Each gVar As clsVariable In gVariablesShared
            If gVar.varName.ToUpper = strName.ToUpper Then
                MessageBox.Show("Name already exists as a shared variable!", "Attention", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                Return False
            End If
        Next

        Return True
    End Function

    Public Function SetupPluginSub(ByVal strCommand As String, ByVal pData As String) As String
        Try
            ' Any exception from EditCommand is shown in a message box, and the caller gets an
            ' empty string.
            Return EditCommand(strCommand, pData)
        Catch ex As Exception
            MessageBox.Show(ex.Message, "SetupPluginSub", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        Return ""
    End Function

End Module
