''' <summary>
''' Dialog that edits a reschedule setting stored as a one-letter code, a comma and a value. On load
''' it reads the current setting from garrData(0), checks the matching option and fills the value
''' box. OK writes the chosen code and the value text into gData and closes with DialogResult OK,
''' while Cancel leaves gData untouched.
''' </summary>
Public Class frmCommandReschedule
	Private Sub frmCommandReschedule_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
		Try
			' An empty setting keeps the form's default option and blank value.
			If garrData(0) = "" Then Exit Try

			Select Case garrData(0).Substring(0, 1)
				Case "I"
					optInterval.Checked = True

				Case "M"
					optPlusMM.Checked = True

				Case "H"
					optPlusHH.Checked = True

				Case "D"
					optPlusDD.Checked = True

				Case "W"
					optPlusWW.Checked = True

				Case "N"
					optPlusMonths.Checked = True

				Case "T"
					optTomorrow.Checked = True

				Case "S"
					optDate.Checked = True

				' An unrecognised letter falls back to the interval option.
				Case Else
					optInterval.Checked = True
			End Select
			' Skips the letter and comma, so "D,3" shows "3"; a one-character setting throws here
			' and is silently ignored.
			txtValue.Text = garrData(0).Substring(2, garrData(0).Length - 2)

		Catch ex As Exception

		End Try
	End Sub

	Private Sub cmdOk_Click(sender As System.Object, e As System.EventArgs) Handles cmdOk.Click
		' An empty value blocks OK and flags the box; a later valid attempt clears the flag.
		If txtValue.Text = "" Then
			ErrorProvider1.SetError(txtValue, "Value not configured!")
			Exit Sub
		Else
			ErrorProvider1.SetError(txtValue, "")
		End If

		If optInterval.Checked = True Then
			gData = "I," & txtValue.Text

		ElseIf optPlusMM.Checked = True Then
			gData = "M," & txtValue.Text

		ElseIf optPlusHH.Checked = True Then
			gData = "H," & txtValue.Text

		ElseIf optPlusDD.Checked = True Then
			gData = "D," & txtValue.Text

		ElseIf optPlusWW.Checked = True Then
			gData = "W," & txtValue.Text

		ElseIf optPlusMonths.Checked = True Then
			gData = "N," & txtValue.Text

		ElseIf optTomorrow.Checked = True Then
			gData = "T," & txtValue.Text

		ElseIf optDate.Checked = True Then
			gData = "S," & txtValue.Text
		End If

		Me.DialogResult = Windows.Forms.DialogResult.OK

	End Sub

	Private Sub cmdCancel_Click(sender As System.Object, e As System.EventArgs) Handles cmdCancel.Click
		Me.DialogResult = Windows.Forms.DialogResult.Cancel
	End Sub

	Private Sub picValue_MouseDown(sender As System.Object, e As System.Windows.Forms.MouseEventArgs) Handles picValue.MouseDown
		txtValue.Focus()
		ContextPopupMenu(Me).Show(CType(sender, Control), e.Location)
	End Sub
End Class
