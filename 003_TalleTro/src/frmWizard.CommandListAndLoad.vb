' Wires up the wizard's editing controls: each icon beside a text field focuses that field and
' opens a shared popup menu, and the command list opens or deletes entries kept in lCommands.
' Selection maps a ListView row to the lCommands entry one position higher, so the row order must
' always match lCommands order. On load, the list takes its fonts from gConfiguration.MainFont.
Partial Public Class frmWizard
    Inherits System.Windows.Forms.Form

	''' <summary>
	''' One command entry, which AddListItem turns back into a list row.
	''' </summary>
	Private Class clsCommand
		Friend Property Index As Integer
		Friend Property Command As String
		Friend Property Data As String
	End Class

	Private Sub picUsername_MouseDown(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles picUsername.MouseDown
		' Focus moves before the menu appears, so the matching text box is the active control
		' while the menu is open.
		txtUsername.Focus()
		ContextPopupMenu(Me).Show(sender, e.Location)
	End Sub

	Private Sub picPassword_MouseDown(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles picPassword.MouseDown
		txtPassword.Focus()
		ContextPopupMenu(Me).Show(sender, e.Location)
	End Sub

	Private Sub picPort_MouseDown(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles picPort.MouseDown
		txtPort.Focus()
		ContextPopupMenu(Me).Show(sender, e.Location)
	End Sub

	Private Sub picRootPath_MouseDown(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles picRootPath.MouseDown
		txtRootPath.Focus()
		ContextPopupMenu(Me).Show(sender, e.Location)
	End Sub

	Private Sub picSearchPattern_MouseDown(sender As Object, e As System.Windows.Forms.MouseEventArgs) Handles picSearchPattern.MouseDown
		txtSearchPattern.Focus()
		ContextPopupMenu(Me).Show(sender, e.Location)
	End Sub

    Private Sub listCommands_DoubleClick(sender As Object, e As System.EventArgs) Handles listCommands.DoubleClick
        If listCommands.SelectedItems.Count > 0 Then
            ' Row 0 reads lCommands(1), so a list that falls out of step with lCommands would open
            ' the wrong command.
            activeCommand = lCommands(listCommands.SelectedItems.Item(0).Index + 1)
            ' A Tag other than these three still sets activeCommand but opens no setup routine.
            Select Case listCommands.SelectedItems.Item(0).Tag
                Case "CopyFile"
                    SetupCopyFile()
                Case "MoveFile"
                    SetupMoveFile()
                Case "PurgeFile"
                    SetupPurgeFile()
            End Select
        End If
    End Sub

	Private Sub listCommands_KeyDown(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles listCommands.KeyDown
		Select Case e.KeyCode
			Case Keys.Delete
				If listCommands.SelectedItems.Count > 0 Then
					' Removes with the same +1 offset that the double-click uses.
					lCommands.Remove(listCommands.SelectedItems.Item(0).Index + 1)
					' Every row is rebuilt from lCommands, so rows after the deleted one shift
					' down and stay aligned with the collection.
					listCommands.Items.Clear()
					Dim value As clsCommand
					For Each value In lCommands
						AddListItem(value)
					Next
				End If
		End Select
	End Sub

	Private Sub frmWizard_Load(sender As Object, e As System.EventArgs) Handles MyBase.Load
		With listCommands
			.Font = New Font(gConfiguration.MainFont, 9, FontStyle.Regular, GraphicsUnit.Point)
			.FontItems = New Font(gConfiguration.MainFont, 9, FontStyle.Regular, GraphicsUnit.Point)
			' Group headers are bold and slightly larger (10.25 pt) than the 9 pt items.
			.FontGroups = New Font(gConfiguration.MainFont, 10.25, FontStyle.Bold, GraphicsUnit.Point)
		End With
	End Sub
End Class
