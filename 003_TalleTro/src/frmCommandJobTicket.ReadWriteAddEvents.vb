' The form code fills the variable pickers of a job-ticket command dialog and marks tab captions
' that hold input. ImportVarNames collects variable names from one of three sources: a local
' ticket file when optFILE is checked, a server task when a remote non-localhost server is
' connected, or the WEB database otherwise. It copies the same names into each read, write and
' remove combo box, then restores earlier selections where the names still exist. LoadTickets
' fills the ticket list from the remote server or the WEB_TICKETS table, supplying the names that
' ImportVarNames later resolves when the ticket is not a file. The remaining handlers add or drop
' a trailing asterisk on each tab caption as its field gains or loses text. Clear buttons reset
' paired fields, which fires those caption handlers in turn.
Partial Public Class frmCommandJobTicket
	Inherits System.Windows.Forms.Form

	'from jobticket
	Private Function ImportVarNames() As Boolean
		' Every source and parse step runs inside this Try, so a failure on any path ends in the
		' message box below. In that case the Boolean result stays at its default, False.
		Try
			Dim currentLine As String
			' These arrays are declared with an upper bound of 5, which gives indices 0 to 5.
			' Index 0 is never used, and indices 1 to 5 line up with the five numbered combo
			' boxes.
			Dim vartext(5) As String
			Dim varwrite(5) As String
			Dim varremove(5) As String

			'save existing selections and clear lists
			vartext(1) = cmbReadTicketVar1.Text
			cmbReadTicketVar1.Items.Clear()
			vartext(2) = cmbReadJobticketVar2.Text
			cmbReadJobticketVar2.Items.Clear()
			vartext(3) = cmbReadJobticketVar3.Text
			cmbReadJobticketVar3.Items.Clear()
			vartext(4) = cmbReadJobticketVar4.Text
			cmbReadJobticketVar4.Items.Clear()
			vartext(5) = cmbReadJobticketVar5.Text
			cmbReadJobticketVar5.Items.Clear()
			varwrite(1) = cmbWriteJobticketVar1.Text
			cmbWriteJobticketVar1.Items.Clear()
			varwrite(2) = cmbWriteJobticketVar2.Text
			cmbWriteJobticketVar2.Items.Clear()
			varwrite(3) = cmbWriteJobticketVar3.Text
			cmbWriteJobticketVar3.Items.Clear()
			varwrite(4) = cmbWriteJobticketVar4.Text
			cmbWriteJobticketVar4.Items.Clear()
			varwrite(5) = cmbWriteJobticketVar5.Text
			cmbWriteJobticketVar5.Items.Clear()
			varremove(1) = cmbRemoveVar1.Text
			cmbRemoveVar1.Items.Clear()
			varremove(2) = cmbRemoveVar2.Text
			cmbRemoveVar2.Items.Clear()
			varremove(3) = cmbRemoveVar3.Text
			cmbRemoveVar3.Items.Clear()
			varremove(4) = cmbRemoveVar4.Text
			cmbRemoveVar4.Items.Clear()
			varremove(5) = cmbRemoveVar5.Text
			cmbRemoveVar5.Items.Clear()
			' The interactive variable's text is captured like the others. However, it is restored
			' at the end without checking whether its name came back.
			Dim interactivevar = cmbInteractiveVariable.Text
			cmbInteractiveVariable.Items.Clear()

			'import from jobticket
			If optFILE.Checked Then
				' When the file does not exist, every list stays empty and the result is False.
				' The restore block below still runs but finds nothing to match.
				If FileExists(txtJobTicket.Text) Then
					' Encoding.Default reads the file with the system's default code page rather
					' than assuming UTF-8.
					Using sr As New IO.StreamReader(txtJobTicket.Text, System.Text.Encoding.Default)
						Do Until sr.EndOfStream
							currentLine = sr.ReadLine
							' Empty and whitespace-only lines are skipped, so they add no blank
							' entries to the lists.
							If currentLine.Trim <> "" Then
								' The pattern keeps the text before the first colon, so "Customer:
								' ACME" becomes "Customer". A line with no colon does not match,
								' and Replace returns it whole, so the entire line becomes a name.
								' Repeated names are added again. Only this file branch fills the
								' remove and interactive lists.
								cmbReadTicketVar1.Items.Add(System.Text.RegularExpressions.Regex.Replace(currentLine, "^([^:]+):.*", "$1"))
								cmbReadJobticketVar2.Items.Add(System.Text.RegularExpressions.Regex.Replace(currentLine, "^([^:]+):.*", "$1"))
								cmbReadJobticketVar3.Items.Add(System.Text.RegularExpressions.Regex.Replace(currentLine, "^([^:]+):.*", "$1"))
								cmbReadJobticketVar4.Items.Add(System.Text.RegularExpressions.Regex.Replace(currentLine, "^([^:]+):.*", "$1"))
								cmbReadJobticketVar5.Items.Add(System.Text.RegularExpressions.Regex.Replace(currentLine, "^([^:]+):.*", "$1"))
								cmbWriteJobticketVar1.Items.Add(System.Text.RegularExpressions.Regex.Replace(currentLine, "^([^:]+):.*", "$1"))
								cmbWriteJobticketVar2.Items.Add(System.Text.RegularExpressions.Regex.Replace(currentLine, "^([^:]+):.*", "$1"))
								cmbWriteJobticketVar3.Items.Add(System.Text.RegularExpressions.Regex.Replace(currentLine, "^([^:]+):.*", "$1"))
								cmbWriteJobticketVar4.Items.Add(System.Text.RegularExpressions.Regex.Replace(currentLine, "^([^:]+):.*", "$1"))
								cmbWriteJobticketVar5.Items.Add(System.Text.RegularExpressions.Regex.Replace(currentLine, "^([^:]+):.*", "$1"))
								cmbRemoveVar1.Items.Add(System.Text.RegularExpressions.Regex.Replace(currentLine, "^([^:]+):.*", "$1"))
								cmbRemoveVar2.Items.Add(System.Text.RegularExpressions.Regex.Replace(currentLine, "^([^:]+):.*", "$1"))
								cmbRemoveVar3.Items.Add(System.Text.RegularExpressions.Regex.Replace(currentLine, "^([^:]+):.*", "$1"))
								cmbRemoveVar4.Items.Add(System.Text.RegularExpressions.Regex.Replace(currentLine, "^([^:]+):.*", "$1"))
								cmbRemoveVar5.Items.Add(System.Text.RegularExpressions.Regex.Replace(currentLine, "^([^:]+):.*", "$1"))
								cmbInteractiveVariable.Items.Add(System.Text.RegularExpressions.Regex.Replace(currentLine, "^([^:]+):.*", "$1"))
							End If
						Loop
					End Using
					' The result is True whenever the file exists, even if no usable line was
					' found.
					ImportVarNames = True
				Else
					ImportVarNames = False
				End If
			Else
				' The remote route is used only when a connection is flagged and the server is not
				' "localhost". A localhost connection falls through to the direct database query.
				If gRemoteConnected And frmMain.lRemoteServer <> "localhost" Then
					' When RemoteAlive reports false, RemoteDie is called and every list is left
					' empty.
					If RemoteAlive() Then
						Dim reply As String
						' The server receives the ticket name plus the WEB connection info built
						' from the "WEB" preset.
						reply = frmMain.server.Task(frmMain.serverSessionID, "webloadticketvariables", New String() {txtJobTicket.Text, GetWEBinfo(gDatabasePresets("WEB"))})
						' Replies that begin with "ERROR:" are shown as a warning and fill
						' nothing. An empty reply likewise leaves the lists empty.
						If reply.StartsWith("ERROR:") Then
							MessageBox.Show(reply, "Remote Load Ticket Variables", MessageBoxButtons.OK, MessageBoxIcon.Warning)
						ElseIf reply <> "" Then
							' The reply holds two parts joined by MASTER_SEP_5: the interactive
							' flag first, then the form data. A reply with no separator makes
							' index 1 throw, which the Catch reports.
							Dim isinteractive = Split(reply, MASTER_SEP_5, -1, CompareMethod.Text)(0)
							Dim formdata = Split(reply, MASTER_SEP_5, -1, CompareMethod.Text)(1)
							' The two built-in names $Timestamp and $Username are offered at the
							' top of the read lists only, never in the write lists.
							cmbReadTicketVar1.Items.Add("$Timestamp")
							cmbReadTicketVar1.Items.Add("$Username")
							cmbReadJobticketVar2.Items.Add("$Timestamp")
							cmbReadJobticketVar2.Items.Add("$Username")
							cmbReadJobticketVar3.Items.Add("$Timestamp")
							cmbReadJobticketVar3.Items.Add("$Username")
							cmbReadJobticketVar4.Items.Add("$Timestamp")
							cmbReadJobticketVar4.Items.Add("$Username")
							cmbReadJobticketVar5.Items.Add("$Timestamp")
							cmbReadJobticketVar5.Items.Add("$Username")
							' The send-file page is shown only for interactive tickets. CBool
							' accepts text such as "True" or "1", while other text throws and
							' lands in the Catch.
							CType(pageSendFile, Control).Visible = CBool(isinteractive)
							' Fields are split on "]:[", each field on "]#[", and the third piece
							' is cut at "]@[". For example, "a]#[b]#[Name]@[x" yields "Name". A
							' field with fewer than three "]#[" pieces throws. Empty pieces, such
							' as one after a trailing separator, are skipped.
							For Each line In Split(formdata, "]:[", -1, CompareMethod.Text)
								If line <> "" Then
									cmbReadTicketVar1.Items.Add(Split(Split(line, "]#[", -1, CompareMethod.Text)(2), "]@[", -1, CompareMethod.Text)(0))
									cmbReadJobticketVar2.Items.Add(Split(Split(line, "]#[", -1, CompareMethod.Text)(2), "]@[", -1, CompareMethod.Text)(0))
									cmbReadJobticketVar3.Items.Add(Split(Split(line, "]#[", -1, CompareMethod.Text)(2), "]@[", -1, CompareMethod.Text)(0))
									cmbReadJobticketVar4.Items.Add(Split(Split(line, "]#[", -1, CompareMethod.Text)(2), "]@[", -1, CompareMethod.Text)(0))
									cmbReadJobticketVar5.Items.Add(Split(Split(line, "]#[", -1, CompareMethod.Text)(2), "]@[", -1, CompareMethod.Text)(0))
									cmbWriteJobticketVar1.Items.Add(Split(Split(line, "]#[", -1, CompareMethod.Text)(2), "]@[", -1, CompareMethod.Text)(0))
									cmbWriteJobticketVar2.Items.Add(Split(Split(line, "]#[", -1, CompareMethod.Text)(2), "]@[", -1, CompareMethod.Text)(0))
									cmbWriteJobticketVar3.Items.Add(Split(Split(line, "]#[", -1, CompareMethod.Text)(2), "]@[", -1, CompareMethod.Text)(0))
									cmbWriteJobticketVar4.Items.Add(Split(Split(line, "]#[", -1, CompareMethod.Text)(2), "]@[", -1, CompareMethod.Text)(0))
									cmbWriteJobticketVar5.Items.Add(Split(Split(line, "]#[", -1, CompareMethod.Text)(2), "]@[", -1, CompareMethod.Text)(0))
								End If
							Next
						End If
					Else
						RemoteDie()
					End If
				Else
					' When the open fails, nothing is queried or closed and the lists stay empty.
					If OpenWEBDatabase(gDatabasePresets("WEB"), True, False) Then
						' Single quotes in the ticket name are doubled so the name stays inside
						' the SQL literal; for example, O'Brien becomes O''Brien.
						If CType(gDatabase("WEB"), clsDatabase).Query("SELECT colFormData,colInteractive FROM WEB_TICKETS WHERE colName='" & Replace(txtJobTicket.Text, "'", "''") & "'") Then
							' Only the first matching row is read, even if several tickets share
							' the name.
							If CType(gDatabase("WEB"), clsDatabase).ReadDataset.Tables(0).Rows.Count > 0 Then
								cmbReadTicketVar1.Items.Add("$Timestamp")
								cmbReadTicketVar1.Items.Add("$Username")
								cmbReadJobticketVar2.Items.Add("$Timestamp")
								cmbReadJobticketVar2.Items.Add("$Username")
								cmbReadJobticketVar3.Items.Add("$Timestamp")
								cmbReadJobticketVar3.Items.Add("$Username")
								cmbReadJobticketVar4.Items.Add("$Timestamp")
								cmbReadJobticketVar4.Items.Add("$Username")
								cmbReadJobticketVar5.Items.Add("$Timestamp")
								cmbReadJobticketVar5.Items.Add("$Username")
								CType(pageSendFile, Control).Visible = CBool(CType(gDatabase("WEB"), clsDatabase).ReadDataset.Tables(0).Rows(0).Item("colInteractive"))
								' Appending "" turns a null colFormData into an empty string,
								' which yields no names instead of an error.
								For Each line In Split(CType(gDatabase("WEB"), clsDatabase).ReadDataset.Tables(0).Rows(0).Item("colFormData") & "", "]:[", -1, CompareMethod.Text)
									If line <> "" Then
										cmbReadTicketVar1.Items.Add(Split(Split(line, "]#[", -1, CompareMethod.Text)(2), "]@[", -1, CompareMethod.Text)(0))
										cmbReadJobticketVar2.Items.Add(Split(Split(line, "]#[", -1, CompareMethod.Text)(2), "]@[", -1, CompareMethod.Text)(0))
										cmbReadJobticketVar3.Items.Add(Split(Split(line, "]#[", -1, CompareMethod.Text)(2), "]@[", -1, CompareMethod.Text)(0))
										cmbReadJobticketVar4.Items.Add(Split(Split(line, "]#[", -1, CompareMethod.Text)(2), "]@[", -1, CompareMethod.Text)(0))
										cmbReadJobticketVar5.Items.Add(Split(Split(line, "]#[", -1, CompareMethod.Text)(2), "]@[", -1, CompareMethod.Text)(0))
										cmbWriteJobticketVar1.Items.Add(Split(Split(line, "]#[", -1, CompareMethod.Text)(2), "]@[", -1, CompareMethod.Text)(0))
										cmbWriteJobticketVar2.Items.Add(Split(Split(line, "]#[", -1, CompareMethod.Text)(2), "]@[", -1, CompareMethod.Text)(0))
										cmbWriteJobticketVar3.Items.Add(Split(Split(line, "]#[", -1, CompareMethod.Text)(2), "]@[", -1, CompareMethod.Text)(0))
										cmbWriteJobticketVar4.Items.Add(Split(Split(line, "]#[", -1, CompareMethod.Text)(2), "]@[", -1, CompareMethod.Text)(0))
										cmbWriteJobticketVar5.Items.Add(Split(Split(line, "]#[", -1, CompareMethod.Text)(2), "]@[", -1, CompareMethod.Text)(0))
									End If
								Next
							End If
						End If
						' The handle is closed whenever the open succeeded, including when the
						' query returned false.
						dbCloseHandle("WEB")
					End If
				End If
			End If

			' A saved choice is put back only if the reloaded list still contains that exact
			' string, compared case-sensitively. A name that disappeared is not re-entered.
			If cmbReadTicketVar1.Items.Contains(vartext(1)) Then cmbReadTicketVar1.Text = vartext(1)
			If cmbReadJobticketVar2.Items.Contains(vartext(2)) Then cmbReadJobticketVar2.Text = vartext(2)
			If cmbReadJobticketVar3.Items.Contains(vartext(3)) Then cmbReadJobticketVar3.Text = vartext(3)
			If cmbReadJobticketVar4.Items.Contains(vartext(4)) Then cmbReadJobticketVar4.Text = vartext(4)
			If cmbReadJobticketVar5.Items.Contains(vartext(5)) Then cmbReadJobticketVar5.Text = vartext(5)
			If cmbWriteJobticketVar1.Items.Contains(varwrite(1)) Then cmbWriteJobticketVar1.Text = varwrite(1)
			If cmbWriteJobticketVar2.Items.Contains(varwrite(2)) Then cmbWriteJobticketVar2.Text = varwrite(2)
			If cmbWriteJobticketVar3.Items.Contains(varwrite(3)) Then cmbWriteJobticketVar3.Text = varwrite(3)
			If cmbWriteJobticketVar4.Items.Contains(varwrite(4)) Then cmbWriteJobticketVar4.Text = varwrite(4)
			If cmbWriteJobticketVar5.Items.Contains(varwrite(5)) Then cmbWriteJobticketVar5.Text = varwrite(5)
			If cmbRemoveVar1.Items.Contains(varremove(1)) Then cmbRemoveVar1.Text = varremove(1)
			If cmbRemoveVar2.Items.Contains(varremove(2)) Then cmbRemoveVar2.Text = varremove(2)
			If cmbRemoveVar3.Items.Contains(varremove(3)) Then cmbRemoveVar3.Text = varremove(3)
			If cmbRemoveVar4.Items.Contains(varremove(4)) Then cmbRemoveVar4.Text = varremove(4)
			If cmbRemoveVar5.Items.Contains(varremove(5)) Then cmbRemoveVar5.Text = varremove(5)
			' This value is set back unconditionally. The non-file branches never fill this list,
			' so the text may not match any item.
			cmbInteractiveVariable.Text = interactivevar
		Catch ex As Exception
			' Errors are shown rather than rethrown. The caller sees the default False result.
			MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
		End Try
	End Function

	''' <summary>
	''' Refills the ticket name list. The current text is blanked first, so a failed load leaves an
	''' empty list and no ticket chosen.
	''' </summary>
	Private Sub LoadTickets()
		Try
			txtJobTicket.Items.Clear()
			txtJobTicket.Text = ""

			If gRemoteConnected And frmMain.lRemoteServer <> "localhost" Then
				If RemoteAlive() Then
					Dim reply As String
					Dim listtickets As String()
					' The remote reply is a flat list of ticket names joined by MASTER_SEP_5.
					reply = frmMain.server.Task(frmMain.serverSessionID, "webloadtickets", New String() {GetWEBinfo(gDatabasePresets("WEB"))})
					If reply.StartsWith("ERROR:") Then
						MessageBox.Show(reply, "Remote Load Tickets", MessageBoxButtons.OK, MessageBoxIcon.Warning)
					Else
						listtickets = Split(reply, MASTER_SEP_5, -1, CompareMethod.Text)
						For Each ticketname In listtickets
							' Empty pieces, for example one produced by a trailing separator, are
							' not added as tickets.
							If ticketname <> "" Then
								txtJobTicket.Items.Add(ticketname)
							End If
						Next
					End If
				Else
					RemoteDie()
				End If
			Else
				If OpenWEBDatabase(gDatabasePresets("WEB"), True, False) Then
					' Locally, only rows with colEnabled set to '1' are listed, sorted by name.
					If CType(gDatabase("WEB"), clsDatabase).Query("SELECT colName FROM WEB_TICKETS WHERE colEnabled='1' ORDER BY colName") Then
						If CType(gDatabase("WEB"), clsDatabase).ReadDataset.Tables(0).Rows.Count > 0 Then
							For Each row As DataRow In CType(gDatabase("WEB"), clsDatabase).ReadDataset.Tables(0).Rows
								txtJobTicket.Items.Add(row("colName").ToString & "")
							Next
						End If
					End If
					' The handle is released after every query attempt that followed a successful
					' open.
					dbCloseHandle("WEB")
				End If
			End If
		Catch ex As Exception
			MessageBox.Show(ex.Message, "Load Tickets", MessageBoxButtons.OK, MessageBoxIcon.Error)
		End Try
	End Sub

	''' <summary>
	''' Opens a file picker for the job ticket. Cancelling leaves the current text unchanged.
	''' </summary>
	Private Sub cmdBrowseJobticket_Click(sender As Object, e As EventArgs) Handles cmdBrowseJobticket.Click
		With OpenFileDialog
			' The dialog is seeded from the current text only when that text is non-empty and free
			' of invalid path characters. Otherwise GetDirectoryName would throw an
			' ArgumentException.
			If txtJobTicket.Text <> "" And txtJobTicket.Text.IndexOfAny(IO.Path.GetInvalidPathChars()) < 0 Then
				.InitialDirectory = IO.Path.GetDirectoryName(txtJobTicket.Text)
				.FileName = IO.Path.GetFileName(txtJobTicket.Text)
			Else
				.FileName = ""
			End If
			If .ShowDialog = Windows.Forms.DialogResult.OK Then
				txtJobTicket.Text = .FileName
			End If
		End With
	End Sub

	''' <summary>
	''' Picking an item always marks the tab with an asterisk. The TextChanged handler below removes
	''' the mark again when the text is emptied.
	''' </summary>
	Private Sub cmbReadTicketVar1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbReadTicketVar1.SelectedIndexChanged
		pageReadVar1.Text = "Var1*"
	End Sub

	''' <summary>
	''' Typing and clearing both pass through here, so the caption tracks whether the field holds
	''' any text at all.
	''' </summary>
	Private Sub cmbReadTicketVar1_TextChanged(sender As Object, e As EventArgs) Handles cmbReadTicketVar1.TextChanged
		If cmbReadTicketVar1.Text = "" Then
			pageReadVar1.Text = "Var1"
		Else
			pageReadVar1.Text = "Var1*"
		End If
	End Sub

	''' <summary>
	''' Same caption marking as for the first read variable, applied to the second read tab.
	''' </summary>
	Private Sub cmbReadJobticketVar2_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbReadJobticketVar2.SelectedIndexChanged
		pageReadVar2.Text = "Var2*"
	End Sub

	Private Sub cmbReadJobticketVar2_TextChanged(sender As Object, e As EventArgs) Handles cmbReadJobticketVar2.TextChanged
		If cmbReadJobticketVar2.Text = "" Then
			pageReadVar2.Text = "Var2"
		Else
			pageReadVar2.Text = "Var2*"
		End If
	End Sub

	''' <summary>
	''' Blanking the text fires TextChanged, which restores the plain caption "Var1". The selection
	''' of cmbReadVar1 is reset alongside it.
	''' </summary>
	Private Sub cmdClearReadVar1_Click(sender As Object, e As EventArgs) Handles cmdClearReadVar1.Click
		cmbReadTicketVar1.Text = ""
		cmbReadVar1.SelectedIndex = -1
	End Sub

	''' <summary>
	''' Clears the second read pair the same way; the TextChanged handler resets the "Var2" caption.
	''' </summary>
	Private Sub cmdClearReadVar2_Click(sender As Object, e As EventArgs) Handles cmdClearReadVar2.Click
		cmbReadJobticketVar2.Text = ""
		cmbReadVar2.SelectedIndex = -1
	End Sub

	''' <summary>
	''' Marks the third read tab when an item is chosen.
	''' </summary>
	Private Sub cmbReadJobticketVar3_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbReadJobticketVar3.SelectedIndexChanged
		pageReadVar3.Text = "Var3*"
	End Sub

	Private Sub cmbReadJobticketVar3_TextChanged(sender As Object, e As EventArgs) Handles cmbReadJobticketVar3.TextChanged
		If cmbReadJobticketVar3.Text = "" Then
			pageReadVar3.Text = "Var3"
		Else
			pageReadVar3.Text = "Var3*"
		End If
	End Sub

	''' <summary>
	''' Clears the third read pair; the caption reset comes from the TextChanged handler.
	''' </summary>
	Private Sub cmdClearReadVar3_Click(sender As Object, e As EventArgs) Handles cmdClearReadVar3.Click
		cmbReadJobticketVar3.Text = ""
		cmbReadVar3.SelectedIndex = -1
	End Sub

	''' <summary>
	''' Marks the fourth read tab when an item is chosen.
	''' </summary>
	Private Sub cmbReadJobticketVar4_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbReadJobticketVar4.SelectedIndexChanged
		pageReadVar4.Text = "Var4*"
	End Sub

	Private Sub cmbReadJobticketVar4_TextChanged(sender As Object, e As EventArgs) Handles cmbReadJobticketVar4.TextChanged
		If cmbReadJobticketVar4.Text = "" Then
			pageReadVar4.Text = "Var4"
		Else
			pageReadVar4.Text = "Var4*"
		End If
	End Sub

	''' <summary>
	''' Clears the fourth read pair, after which TextChanged restores "Var4".
	''' </summary>
	Private Sub cmdClearReadVar4_Click(sender As Object, e As EventArgs) Handles cmdClearReadVar4.Click
		cmbReadJobticketVar4.Text = ""
		cmbReadVar4.SelectedIndex = -1
	End Sub

	''' <summary>
	''' Marks the fifth read tab when an item is chosen.
	''' </summary>
	Private Sub cmbReadJobticketVar5_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbReadJobticketVar5.SelectedIndexChanged
		pageReadVar5.Text = "Var5*"
	End Sub

	Private Sub cmbReadJobticketVar5_TextChanged(sender As Object, e As EventArgs) Handles cmbReadJobticketVar5.TextChanged
		If cmbReadJobticketVar5.Text = "" Then
			pageReadVar5.Text = "Var5"
		Else
			pageReadVar5.Text = "Var5*"
		End If
	End Sub

	''' <summary>
	''' Clears the fifth read pair, after which TextChanged restores "Var5".
	''' </summary>
	Private Sub cmdClearReadVar5_Click(sender As Object, e As EventArgs) Handles cmdClearReadVar5.Click
		cmbReadJobticketVar5.Text = ""
		cmbReadVar5.SelectedIndex = -1
	End Sub

	''' <summary>
	''' The write tabs use the same asterisk rule as the read tabs, driven by their own combo boxes.
	''' </summary>
	Private Sub cmbWriteJobticketVar1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbWriteJobticketVar1.SelectedIndexChanged
		pageWrite1.Text = "Var1*"
	End Sub

	Private Sub cmbWriteJobticketVar1_TextChanged(sender As Object, e As EventArgs) Handles cmbWriteJobticketVar1.TextChanged
		If cmbWriteJobticketVar1.Text = "" Then
			pageWrite1.Text = "Var1"
		Else
			pageWrite1.Text = "Var1*"
		End If
	End Sub

	''' <summary>
	''' Clears the selection rather than setting Text, and also empties the value to be written.
	''' </summary>
	Private Sub cmdWriteClear1_Click(sender As Object, e As EventArgs) Handles cmdWriteClear1.Click
		cmbWriteJobticketVar1.SelectedIndex = -1
		txtWriteValue1.Text = ""
	End Sub

	Private Sub cmbWriteJobticketVar2_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbWriteJobticketVar2.SelectedIndexChanged
		pageWrite2.Text = "Var2*"
	End Sub

	Private Sub cmbWriteJobticketVar2_TextChanged(sender As Object, e As EventArgs) Handles cmbWriteJobticketVar2.TextChanged
		If cmbWriteJobticketVar2.Text = "" Then
			pageWrite2.Text = "Var2"
		Else
			pageWrite2.Text = "Var2*"
		End If
	End Sub

	''' <summary>
	''' Resets the second write variable and its value.
	''' </summary>
	Private Sub cmdWriteClear2_Click(sender As Object, e As EventArgs) Handles cmdWriteClear2.Click
		cmbWriteJobticketVar2.SelectedIndex = -1
		txtWriteValue2.Text = ""
	End Sub

	Private Sub cmbWriteJobticketVar3_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbWriteJobticketVar3.SelectedIndexChanged
		pageWrite3.Text = "Var3*"
	End Sub

	Private Sub cmbWriteJobticketVar3_TextChanged(sender As Object, e As EventArgs) Handles cmbWriteJobticketVar3.TextChanged
		If cmbWriteJobticketVar3.Text = "" Then
			pageWrite3.Text = "Var3"
		Else
			pageWrite3.Text = "Var3*"
		End If
	End Sub

	''' <summary>
	''' Resets the third write variable and its value.
	''' </summary>
	Private Sub cmdWriteClear3_Click(sender As Object, e As EventArgs) Handles cmdWriteClear3.Click
		cmbWriteJobticketVar3.SelectedIndex = -1
		txtWriteValue3.Text = ""
	End Sub

	Private Sub cmbWriteJobticketVar4_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbWriteJobticketVar4.SelectedIndexChanged
		pageWrite4.Text = "Var4*"
	End Sub

	Private Sub cmbWriteJobticketVar4_TextChanged(sender As Object, e As EventArgs) Handles cmbWriteJobticketVar4.TextChanged
		If cmbWriteJobticketVar4.Text = "" Then
			pageWrite4.Text = "Var4"
		Else
			pageWrite4.Text = "Var4*"
		End If
	End Sub

	''' <summary>
	''' Resets the fourth write variable and its value.
	''' </summary>
	Private Sub cmdWriteClear4_Click(sender As Object, e As EventArgs) Handles cmdWriteClear4.Click
		cmbWriteJobticketVar4.SelectedIndex = -1
		txtWriteValue4.Text = ""
	End Sub

	Private Sub cmbWriteJobticketVar5_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cmbWriteJobticketVar5.SelectedIndexChanged
		pageWrite5.Text = "Var5*"
	End Sub

	Private Sub cmbWriteJobticketVar5_TextChanged(sender As Object, e As EventArgs) Handles cmbWriteJobticketVar5.TextChanged
		If cmbWriteJobticketVar5.Text = "" Then
			pageWrite5.Text = "Var5"
		Else
			pageWrite5.Text = "Var5*"
		End If
	End Sub

	''' <summary>
	''' Resets the fifth write variable and its value.
	''' </summary>
	Private Sub cmdWriteClear5_Click(sender As Object, e As EventArgs) Handles cmdWriteClear5.Click
		cmbWriteJobticketVar5.SelectedIndex = -1
		txtWriteValue5.Text = ""
	End Sub

	''' <summary>
	''' The add tabs use free-text name boxes with no item list, so only TextChanged drives the
	''' asterisk here.
	''' </summary>
	Private Sub txtAddVar1_TextChanged(sender As Object, e As EventArgs) Handles txtAddVar1.TextChanged
		If txtAddVar1.Text = "" Then
			pageAdd1.Text = "Var1"
		Else
			pageAdd1.Text = "Var1*"
		End If
	End Sub

	Private Sub txtAddVar2_TextChanged(sender As Object, e As EventArgs) Handles txtAddVar2.TextChanged
		If txtAddVar2.Text = "" Then
			pageAdd2.Text = "Var2"
		Else
			pageAdd2.Text = "Var2*"
		End If
	End Sub

	Private Sub txtAddVar3_TextChanged(sender As Object, e As EventArgs) Handles txtAddVar3.TextChanged
		If txtAddVar3.Text = "" Then
			pageAdd3.Text = "Var3"
		Else
			pageAdd3.Text = "Var3*"
		End If
	End Sub

	Private Sub txtAddVar4_TextChanged(sender As Object, e As EventArgs) Handles txtAddVar4.TextChanged
		If txtAddVar4.Text = "" Then
			pageAdd4.Text = "Var4"
		Else
			pageAdd4.Text = "Var4*"
		End If
	End Sub

	Private Sub txtAddVar5_TextChanged(sender As Object, e As EventArgs) Handles txtAddVar5.TextChanged
		If txtAddVar5.Text = "" Then
			pageAdd5.Text = "Var5"
		Else
			pageAdd5.Text = "Var5*"
		End If
	End Sub

	''' <summary>
	''' Emptying the name fires its TextChanged handler, which returns the caption to "Var1". The
	''' value box is cleared as well.
	''' </summary>
	Private Sub cmdAddClear1_Click(sender As Object, e As EventArgs) Handles cmdAddClear1.Click
		txtAddVar1.Text = ""
		txtAddValue1.Text = ""
	End Sub

	''' <summary>
	''' Empties the second add pair; the caption reverts to "Var2" through TextChanged.
	''' </summary>
	Private Sub cmdAddClear2_Click(sender As Object, e As EventArgs) Handles cmdAddClear2.Click
		txtAddVar2.Text = ""
		txtAddValue2.Text = ""
	End Sub

	''' <summary>
	''' Empties the third add pair; the caption reverts to "Var3" through TextChanged.
	''' </summary>
	Private Sub cmdAddClear3_Click(sender As Object, e As EventArgs) Handles cmdAddClear3.Click
		txtAddVar3.Text = ""
		txtAddValue3.Text = ""
	End Sub

	''' <summary>
	''' Empties the fourth add pair; the caption reverts to "Var4" through TextChanged.
	''' </summary>
	Private Sub cmdAddClear4_Click(sender As Object, e As EventArgs) Handles cmdAddClear4.Click
		txtAddVar4.Text = ""
		txtAddValue4.Text = ""
	End Sub

End Class
