' Lists one checkable item per daemon, numbered 1 to numDaemons, labels each with the pool that
' lists it, and pre-checks the daemons named in strDaemons. The pool layout comes from one of
' three places: the pairing database's master row (read through the remote server or a local
' database), the remote server's "poolinfo" task, or the local gPools collection. Callers set
' strDaemons before calling CredentialsInitDaemonList, then read DialogResult.
Option Explicit On
Public Class frmCredentialsEdit


#Region "Variables"
	''' <summary>
	''' Comma-wrapped daemon numbers such as ",1,3,", or ",All," to check every item.
	''' </summary>
	Public strDaemons As String = ""
#End Region

#Region "Button Events"
	Private Sub cmdCancel_Click(sender As System.Object, e As System.EventArgs) Handles cmdCancel.Click
		Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
	End Sub

	Private Sub cmdOk_Click(sender As System.Object, e As System.EventArgs) Handles cmdOk.Click
		Me.DialogResult = System.Windows.Forms.DialogResult.OK
	End Sub


	Public Sub CredentialsInitDaemonList(Optional bLoadFromServer As Boolean = False)

		MainCursorBusy()

		Try

			Me.listDaemons.Items.Clear()
			Dim strDaemonConfig As String = ""

			Dim numDaemons As Integer = gInfo.NumDaemons
			If bLoadFromServer Then

				If gRemoteConnected And frmMain.lRemoteServer <> "localhost" Then
					If RemoteAlive() Then
						Dim dbinfo As String = GetDBinfo(GetPresetDatabase("PAIRING", True))
						If dbinfo <> "" Then

							Dim ds As DataSet = frmMain.server.QueryDatabase(frmMain.serverSessionID, dbinfo, "SELECT [strConfig] FROM " & gConfiguration.PairedPartnerTable & " WHERE [strServer] LIKE '::MASTER::%' AND [strInstance]='99'")
							' Only a single master row is used; with none or several, the global
							' pairing values keep their earlier contents.
							If ds.Tables(0).Rows.Count = 1 Then
								gConfiguration.PairedDaemons = ds.Tables(0).Rows(0).Item(0).ToString.Split(":"c)(0)
								gConfiguration.PairingPoolConfig = ds.Tables(0).Rows(0).Item(0).ToString.Split(":"c)(1)
							End If

						End If
					Else
						RemoteDie()
					End If
				Else
					Dim db As New clsDatabase
					If isValidDBpreset("PAIRING") Then
						If PresetOpenDatabase(gDatabasePresets("PAIRING"), db) Then
							If db.Query("SELECT [strConfig] FROM " & gConfiguration.PairedPartnerTable & " WHERE [strServer] LIKE '::MASTER::%' AND [strInstance]='99'") Then
								If db.ReadDataset.Tables(0).Rows.Count = 1 Then
									gConfiguration.PairedDaemons = db.ReadDataset.Tables(0).Rows(0).Item(0).ToString.Split(":"c)(0)
									gConfiguration.PairingPoolConfig = db.ReadDataset.Tables(0).Rows(0).Item(0).ToString.Split(":"c)(1)
								End If
							End If
							db.Close()
						End If
					End If
				End If
				' The daemon count stays gInfo.NumDaemons in this branch, and a failed query
				' leaves the earlier PairingPoolConfig in place.
				strDaemonConfig = gConfiguration.PairingPoolConfig

			Else

				If gRemoteConnected And frmMain.lRemoteServer <> "localhost" Then
					If RemoteAlive() Then
						numDaemons = frmMain.serverNumDaemons
						strDaemonConfig = frmMain.server.Task(frmMain.serverSessionID, "poolinfo", Nothing)
					Else
						RemoteDie()
					End If
				Else
					For Each pool As clsPool In gPools
						' Builds the same layout the remote task returns: pool name, MASTER_SEP_A,
						' daemon list, then MASTER_SEP_7 closing each pool.
						strDaemonConfig = strDaemonConfig & pool.varName & MASTER_SEP_A & pool.varDaemons & MASTER_SEP_7
					Next
				End If

			End If

			For i As Integer = 1 To numDaemons
				Dim li As New ComponentFactory.Krypton.Toolkit.KryptonListItem()
				li.ShortText = "Daemon #" & i.ToString.PadLeft(2, "0"c)
				For Each pool As String In Split(strDaemonConfig, MASTER_SEP_7, -1, CompareMethod.Text)
					If pool <> "" Then
						' Wrapping in colons makes this a whole-number match. For i=2, the daemon
						' list "12:" becomes ":12:", which does not contain ":2:". A number
						' matches only when a colon follows it.
						If (":" & Split(pool, MASTER_SEP_A, -1, CompareMethod.Text)(1)).Contains(":" & i.ToString & ":") Then
							' The first matching pool gives the label.
							li.LongText = "(" & Split(pool, MASTER_SEP_A, -1, CompareMethod.Text)(0) & ")"
							Exit For
						End If
					End If
				Next
				li.Image = Me.picService.Image
				Me.listDaemons.Items.Add(li)

				If Me.strDaemons.Contains("," & i.ToString & ",") Or Me.strDaemons = ",All," Then
					' Items are added in order, so daemon i sits at zero-based index i-1.
					Me.listDaemons.SetItemChecked((i - 1), True)
				Else
					Me.listDaemons.SetItemChecked((i - 1), False)
				End If

			Next
		Catch ex As Exception
			MessageBox.Show(ex.Message, Me.Text, MessageBoxButtons.OK, MessageBoxIcon.Error)
		Finally
			' Restores the cursor on both success and error.
			MainCursorDefault()
		End Try


	End Sub


	Private Sub cmdToggleAll_Click(sender As System.Object, e As System.EventArgs) Handles cmdToggleAll.Click
		Try
			' The first item decides the direction. If it is checked, all items are cleared;
			' otherwise all are checked. On an empty list, GetItemChecked(0) throws and the empty
			' Catch ignores it.
			If listDaemons.GetItemChecked(0) = True Then
				For i = 0 To listDaemons.Items.Count - 1
					listDaemons.SetItemChecked(i, False)
				Next
			Else
				For i = 0 To listDaemons.Items.Count - 1
					listDaemons.SetItemChecked(i, True)
				Next
			End If

		Catch ex As Exception

		End Try

	End Sub
#End Region

End Class
