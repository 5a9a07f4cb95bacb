' Shows and controls up to thirty daemons, spread over three lists of ten, and displays the log of
' the selected daemon. Two flags keep the periodic refresh out of the way of user actions:
' _refresh pauses ticks, and isUpdating marks a RefreshServices pass in progress. Menus clear
' _refresh while they are open. The bulk stop and restart handlers clear _refresh and call
' Wait4Refresh, so no refresh pass is still running when they act. Each list item's Tag holds the
' service name and a display title separated by "::", and its ImageKey holds the daemon's status.
' RefreshLogging fetches the tail of a log, locally or from the remote server, and UpdateLogging
' renders it as HTML only when its content hash changes.
Imports System.Management
Imports System.Text
Imports ComponentFactory.Krypton.Toolkit
Imports System.IO
Imports System.Security.Cryptography.Pkcs
Imports System.Security.Cryptography
Imports System.Text.RegularExpressions
Imports ComponentOwl.BetterListView
Imports System.IO.StringWriter
Imports Amazon.Runtime.Internal
Imports System.Threading

Partial Public Class frmManageServices
	Inherits System.Windows.Forms.Form

	''' <summary>
	''' Stops every daemon across the three lists. An item is skipped when its ImageKey already
	''' reads disabled, not_installed or stopped, so a retry pass only touches daemons that are
	''' still up.
	''' </summary>
	Private Sub mnuStopAll_Click(sender As Object, e As EventArgs) Handles mnuStopAll.Click
		_refresh = False
		Wait4Refresh()

		MainCursorBusy()
		Dim bResume As Boolean
		Try
			If MessageBox.Show("Are you sure you want to stop all daemons?", "Stop Daemons", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
				stLabel.Text = "Stopping daemons....."
				MainDoEvents()
				list1.SelectedItems.Clear()
				list2.SelectedItems.Clear()
				list3.SelectedItems.Clear()
				bQuiet = True
				bResume = True
				' Retry deadline for the prompt. With a tmrTimeout.Interval of 5000, failed passes
				' repeat silently for about five seconds before the user is asked whether to
				' retry, and the deadline is then pushed out again.
				Dim dtRetry As Date = Now.AddMilliseconds(tmrTimeout.Interval)
				' Each pass stops whatever is still not disabled, not installed or stopped, and
				' passes repeat until one pass where every attempted stop returned True, or until
				' the user declines to retry once the stop timeout has passed.
				Do While bResume

					statusChecksum = ""

					bResume = False
					For Each myItem As BetterListViewItem In list1.Items
						If myItem.ImageKey <> "disabled" And myItem.ImageKey <> "not_installed" And myItem.ImageKey <> "stopped" Then
							' The part of the Tag before "::" is the service name. Any False
							' result from ServiceStop schedules another full pass.
							If Not ServiceStop(Split(myItem.Tag.ToString, "::")(0), False, myItem) Then bResume = True
						End If
					Next
					' Refreshing after each list updates the ImageKey values, so the skip test on
					' the next pass sees current states.
					RefreshServices()

					For Each myItem As BetterListViewItem In list2.Items
						If myItem.ImageKey <> "disabled" And myItem.ImageKey <> "not_installed" And myItem.ImageKey <> "stopped" Then
							If Not ServiceStop(Split(myItem.Tag.ToString, "::")(0), False, myItem) Then bResume = True
						End If
					Next
					RefreshServices()

					For Each myItem As BetterListViewItem In list3.Items
						If myItem.ImageKey <> "disabled" And myItem.ImageKey <> "not_installed" And myItem.ImageKey <> "stopped" Then
							If Not ServiceStop(Split(myItem.Tag.ToString, "::")(0), False, myItem) Then bResume = True
						End If
					Next
					RefreshServices()

					' A pass with no failures ends the loop at once. A pass with failures before
					' the deadline loops again without asking the user.
					If bResume AndAlso Now > dtRetry Then
						If MessageBox.Show("Some daemons could not be stopped. Retry?", "Stop Daemons", MessageBoxButtons.RetryCancel, MessageBoxIcon.Warning) <> Windows.Forms.DialogResult.Retry Then bResume = False
						dtRetry = Now.AddMilliseconds(tmrTimeout.Interval)
					End If
				Loop
			End If
		Catch ex As Exception
			MessageBox.Show(ex.Message, "StopAll", MessageBoxButtons.OK, MessageBoxIcon.Error)
		Finally
			stLabel.Text = ""
			MainCursorDefault()
			' Sets _refresh to True whatever tsRefresh shows. Whether ticks actually arrive
			' depends on the timer state Wait4Refresh restored.
			_refresh = True
		End Try
	End Sub
	''' <summary>
	''' Restarts only items whose ImageKey is running or busy. Unlike stop-all, there is no
	''' deadline: any failed pass asks about a retry straight away.
	''' </summary>
	Private Sub mnuRestartAll_Click(sender As Object, e As EventArgs) Handles mnuRestartAll.Click
		_refresh = False
		Wait4Refresh()

		MainCursorBusy()
		Dim bResume As Boolean
		Try
			If MessageBox.Show("Are you sure you want to restart all daemons?", "Restart Daemons", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
				stLabel.Text = "Restarting daemons....."
				MainDoEvents()
				list1.SelectedItems.Clear()
				list2.SelectedItems.Clear()
				list3.SelectedItems.Clear()
				bQuiet = True
				bResume = True
				Do While bResume

					bResume = False
					statusChecksum = ""

					For Each myItem As BetterListViewItem In list1.Items
						If myItem.ImageKey = "running" Or myItem.ImageKey = "busy" Then
							If Not ServiceRestart(Split(myItem.Tag.ToString, "::")(0), myItem) Then bResume = True
						End If
					Next
					RefreshServices()

					For Each myItem As BetterListViewItem In list2.Items
						If myItem.ImageKey = "running" Or myItem.ImageKey = "busy" Then
							If Not ServiceRestart(Split(myItem.Tag.ToString, "::")(0), myItem) Then bResume = True
						End If
					Next
					RefreshServices()

					For Each myItem As BetterListViewItem In list3.Items
						If myItem.ImageKey = "running" Or myItem.ImageKey = "busy" Then
							If Not ServiceRestart(Split(myItem.Tag.ToString, "::")(0), myItem) Then bResume = True
						End If
					Next
					RefreshServices()

					If bResume AndAlso MessageBox.Show("Some daemons could not be restarted. Retry?", "Restart Daemons", MessageBoxButtons.RetryCancel, MessageBoxIcon.Warning) <> Windows.Forms.DialogResult.Retry Then bResume = False
				Loop
			End If
		Catch ex As Exception
			MessageBox.Show(ex.Message, "RestartAll", MessageBoxButtons.OK, MessageBoxIcon.Error)
		Finally
			stLabel.Text = ""
			MainCursorDefault()
			_refresh = True
		End Try
	End Sub

	''' <summary>
	''' Refresh is held off while the context menu is open, so the lists are not redrawn under it.
	''' On close it follows the tsRefresh option again.
	''' </summary>
	Private Sub cmServices_Closed(sender As Object, e As ToolStripDropDownClosedEventArgs) Handles cmServices.Closed
		_refresh = tsRefresh.Checked
	End Sub
	Private Sub cmServices_Opened(sender As Object, e As EventArgs) Handles cmServices.Opened
		_refresh = False
	End Sub

	''' <summary>
	''' Same pause-and-restore as the context menu, applied to the Options drop-down.
	''' </summary>
	Private Sub OptionsToolStripMenuItem_DropDownClosed(sender As Object, e As EventArgs) Handles OptionsToolStripMenuItem.DropDownClosed
		_refresh = tsRefresh.Checked
	End Sub
	Private Sub OptionsToolStripMenuItem_DropDownOpened(sender As Object, e As EventArgs) Handles OptionsToolStripMenuItem.DropDownOpened
		_refresh = False
	End Sub
	Private Sub mnuOptionsClose_Click(sender As Object, e As EventArgs) Handles mnuOptionsClose.Click
		Me.Close()
	End Sub

	''' <summary>
	''' Blocks the caller while pumping messages until a running RefreshServices clears isUpdating.
	''' It then re-enables tmrUpdate only if tsRefresh is checked. The timer is stopped first, so no
	''' new pass can start while the loop waits.
	''' </summary>
	Private Sub Wait4Refresh()
		Try
			tmrUpdate.Enabled = False
			stLabel.Text = "Wait for refresh ..."
			StatusStrip1.Refresh()
			While isUpdating
				Threading.Thread.Sleep(10) : MainDoEvents() : Threading.Thread.Sleep(10)
			End While
		Catch ex As Exception
		Finally
			stLabel.Text = ""
			StatusStrip1.Refresh()
			tmrUpdate.Enabled = tsRefresh.Checked
		End Try
	End Sub
	''' <summary>
	''' A tick does nothing while refresh is paused or a previous pass is still running. That
	''' matters because RefreshServices pumps messages, so a tick could otherwise re-enter it.
	''' </summary>
	Private Sub tmrUpdate_Tick(sender As Object, e As EventArgs) Handles tmrUpdate.Tick
		If _refresh Then
			If Not isUpdating Then
				RefreshServices()
				If tsLogging.Checked Then RefreshLogging()
			End If
		End If
	End Sub
	Private Sub frmManageServices_Resize(sender As Object, e As EventArgs) Handles Me.Resize
		_Resize()
	End Sub

	''' <summary>
	''' mouseIndex picks which list's selection supplies the daemon. Logging is shown only when
	''' exactly one item is selected there.
	''' </summary>
	Private Sub RefreshLogging()
		Dim lTitle As String = "Daemon Logging"
		Try
			Dim logData As String = ""
			Dim logFile As String = ""
			Dim logDaemon As String = ""
			Dim startAt As Long = 0
			Dim tooLong As Boolean = False
			Select Case mouseIndex
				Case 1
					If list1.SelectedItems.Count = 1 Then
						' Extracts the daemon number from the Tag. For a Tag of ServiceName &
						' "7::Title", logDaemon becomes "7", which PadLeft turns into the folder
						' Daemon07.
						logDaemon = Regex.Replace(list1.SelectedItems(0).Tag.ToString, "^" & gInfo.ServiceName & "([^:]+)::.*", "$1", RegexOptions.IgnoreCase)
						lTitle = Split(list1.SelectedItems(0).Tag.ToString, "::")(1)
						' For a remote server the path is built under rDir and the content comes
						' from the server's getlog task, limited to READ_LOGSIZE.
						If gRemoteConnected And frmMain.lRemoteServer <> "localhost" Then
							logFile = rDir & "\Daemon" & logDaemon.PadLeft(2, "0"c) & "\All.log"
							logData = frmMain.server.Task(frmMain.serverSessionID, "getlog", New String() {logFile, READ_LOGSIZE.ToString})
							' A reply of the form "path:::data" carries the real file path, which
							' replaces the guessed one. Any other reply is shown as it stands.
							If Regex.IsMatch(logData, "^[^:]+:::.*") Then
								logFile = Regex.Replace(logData, "^([^:]+):::.*", "$1")
								logData = Regex.Replace(logData, "^[^:]+:::(.*)", "$1")
							End If
							' This branch never resets lastLogHash, so only UpdateLogging's hash
							' test decides whether the view is redrawn.
							lastLogFile = logFile
							UpdateLogging(logData)
						Else
							logFile = gConfiguration.LogDirectory & "\Daemon" & logDaemon.PadLeft(2, "0"c) & "\All.log"
							For Each myPool As clsPool In gPools
								' A pool-owned daemon logs to LogDirectory\PoolName\AllNN.log
								' instead. Integer.Parse drops leading zeros, and the leading ":"
								' makes the test match whole entries. For example, with varDaemons
								' "3:7:", ":3:7:" contains ":7:" for daemon 7, but daemon 17 would
								' need ":17:".
								If (":" & myPool.varDaemons).Contains(":" & CStr(Integer.Parse(logDaemon)) & ":") Then
									logFile = gConfiguration.LogDirectory & "\" & myPool.varName & "\All" & logDaemon.PadLeft(2, "0"c) & ".log"
									Exit For
								End If
							Next
							' Switching to a different file clears the stored hash, so the new
							' file is always rendered even if its text hashes the same.
							If logFile <> lastLogFile Then
								lastLogHash = 0
								lastLogFile = logFile
							End If
							If FileExists(logFile) Then
								' FileShare.ReadWrite allows opening the file while the daemon
								' still has it open for writing.
								Using myFile As New FileStream(logFile, FileMode.Open, FileAccess.Read, FileShare.ReadWrite)
									Using myLog As New StreamReader(myFile, System.Text.Encoding.Default)
										' Reads only the tail. With a READ_LOGSIZE of 1000, a
										' 300-byte file seeks to -300 from the end, which is
										' offset 0 (the whole file). A 5000-byte file seeks to
										' offset 4000.
										If myLog.BaseStream.Length < READ_LOGSIZE Then
											startAt = -myLog.BaseStream.Length
										Else
											startAt = -READ_LOGSIZE : tooLong = True
										End If
										myLog.BaseStream.Seek(startAt, SeekOrigin.End)
										' After a mid-file seek the first line is usually partial,
										' so it is read and discarded.
										If tooLong Then myLog.ReadLine()
										logData = myLog.ReadToEnd
										UpdateLogging(logData)
									End Using
								End Using
							Else
								myHTML.Text = "<html><body style='margin:5px;'><p style='font-family:consolas; font-size:10pt; color:#c05050;'><b>&nbsp;No logging data available!</b></p></body></html>"
								lTitle = "Daemon Logging" : lastLogFile = ""
							End If
						End If
					Else
						myHTML.Text = "<html><body style='margin:5px;'><p style='font-family:consolas; font-size:10pt; color:#404040;'><b>&nbsp;Select one daemon to show logging ...</b></p></body></html>"
						' lastLogHash is cleared as well, so choosing a daemon again forces a
						' redraw.
						lTitle = "Daemon Logging" : lastLogFile = "" : lastLogHash = 0
					End If ' list1.SelectedItems.Count = 1
				' Identical handling to case 1, applied to list2.
				Case 2
					If list2.SelectedItems.Count = 1 Then
						logDaemon = Regex.Replace(list2.SelectedItems(0).Tag.ToString, "^" & gInfo.ServiceName & "([^:]+)::.*", "$1", RegexOptions.IgnoreCase)
						lTitle = Split(list2.SelectedItems(0).Tag.ToString, "::")(1)
						If gRemoteConnected And frmMain.lRemoteServer <> "localhost" Then
							logFile = rDir & "\Daemon" & logDaemon.PadLeft(2, "0"c) & "\All.log"
							logData = frmMain.server.Task(frmMain.serverSessionID, "getlog", New String() {logFile, READ_LOGSIZE.ToString})
							If Regex.IsMatch(logData, "^[^:]+:::.*") Then
								logFile = Regex.Replace(logData, "^([^:]+):::.*", "$1")
								logData = Regex.Replace(logData, "^[^:]+:::(.*)", "$1")
							End If
							lastLogFile = logFile
							UpdateLogging(logData)
						Else
							logFile = gConfiguration.LogDirectory & "\Daemon" & logDaemon.PadLeft(2, "0"c) & "\All.log"
							For Each myPool As clsPool In gPools
								If (":" & myPool.varDaemons).Contains(":" & CStr(Integer.Parse(logDaemon)) & ":") Then
									logFile = gConfiguration.LogDirectory & "\" & myPool.varName & "\All" & logDaemon.PadLeft(2, "0"c) & ".log"
									Exit For
								End If
							Next
							If logFile <> lastLogFile Then
								lastLogHash = 0
								lastLogFile = logFile
							End If
							If FileExists(logFile) Then
								Using myFile As New FileStream(logFile, FileMode.Open, FileAccess.Read, FileShare.ReadWrite)
									Using myLog As New StreamReader(myFile, System.Text.Encoding.Default)
										If myLog.BaseStream.Length < READ_LOGSIZE Then
											startAt = -myLog.BaseStream.Length
										Else
											startAt = -READ_LOGSIZE : tooLong = True
										End If
										myLog.BaseStream.Seek(startAt, SeekOrigin.End)
										If tooLong Then myLog.ReadLine()
										logData = myLog.ReadToEnd
										UpdateLogging(logData)
									End Using
								End Using
							Else
								myHTML.Text = "<html><body style='margin:5px;'><p style='font-family:consolas; font-size:10pt; color:#c05050;'><b>&nbsp;No logging data available!</b></p></body></html>"
								lTitle = "Daemon Logging" : lastLogFile = ""
							End If
						End If
					Else
						myHTML.Text = "<html><body style='margin:5px;'><p style='font-family:consolas; font-size:10pt; color:#404040;'><b>&nbsp;Select one daemon to show logging ...</b></p></body></html>"
						lTitle = "Daemon Logging" : lastLogFile = "" : lastLogHash = 0
					End If ' list2.SelectedItems.Count = 1
				' Identical handling to case 1, applied to list3.
				Case 3
					If list3.SelectedItems.Count = 1 Then
						logDaemon = Regex.Replace(list3.SelectedItems(0).Tag.ToString, "^" & gInfo.ServiceName & "([^:]+)::.*", "$1", RegexOptions.IgnoreCase)
						lTitle = Split(list3.SelectedItems(0).Tag.ToString, "::")(1)
						If gRemoteConnected And frmMain.lRemoteServer <> "localhost" Then
							logFile = rDir & "\Daemon" & logDaemon.PadLeft(2, "0"c) & "\All.log"
							logData = frmMain.server.Task(frmMain.serverSessionID, "getlog", New String() {logFile, READ_LOGSIZE.ToString})
							If Regex.IsMatch(logData, "^[^:]+:::.*") Then
								logFile = Regex.Replace(logData, "^([^:]+):::.*", "$1")
								logData = Regex.Replace(logData, "^[^:]+:::(.*)", "$1")
							End If
							lastLogFile = logFile
							UpdateLogging(logData)
						Else
							logFile = gConfiguration.LogDirectory & "\Daemon" & logDaemon.PadLeft(2, "0"c) & "\All.log"
							For Each myPool As clsPool In gPools
								If (":" & myPool.varDaemons).Contains(":" & CStr(Integer.Parse(logDaemon)) & ":") Then
									logFile = gConfiguration.LogDirectory & "\" & myPool.varName & "\All" & logDaemon.PadLeft(2, "0"c) & ".log"
									Exit For
								End If
							Next
							If logFile <> lastLogFile Then
								lastLogHash = 0
								lastLogFile = logFile
							End If
							If FileExists(logFile) Then
								Using myFile As New FileStream(logFile, FileMode.Open, FileAccess.Read, FileShare.ReadWrite)
									Using myLog As New StreamReader(myFile, System.Text.Encoding.Default)
										If myLog.BaseStream.Length < READ_LOGSIZE Then
											startAt = -myLog.BaseStream.Length
										Else
											startAt = -READ_LOGSIZE : tooLong = True
										End If
										myLog.BaseStream.Seek(startAt, SeekOrigin.End)
										If tooLong Then myLog.ReadLine()
										logData = myLog.ReadToEnd
										UpdateLogging(logData)
									End Using
								End Using
							Else
								myHTML.Text = "<html><body style='margin:5px;'><p style='font-family:consolas; font-size:10pt; color:#c05050;'><b>&nbsp;No logging data available!</b></p></body></html>"
								lTitle = "Daemon Logging" : lastLogFile = ""
							End If
						End If
					Else
						myHTML.Text = "<html><body style='margin:5px;'><p style='font-family:consolas; font-size:10pt; color:#404040;'><b>&nbsp;Select one daemon to show logging ...</b></p></body></html>"
						lTitle = "Daemon Logging" : lastLogFile = "" : lastLogHash = 0
					End If ' list3.SelectedItems.Count = 1
			End Select
		Catch ex As Exception
			' Any failure, such as Integer.Parse on a non-numeric daemon number or an I/O error,
			' blanks the view. The cleared hash forces the next successful read to redraw.
			myHTML.Text = "" : lastLogHash = 0
		Finally
			' Runs on every path, so the header always shows the chosen title and the last file
			' path, or empty when none applies.
			myHeader.Text = lTitle
			myHeader.Values.Description = lastLogFile
		End Try
	End Sub
	''' <summary>
	''' Turns log text into an HTML table with one row per line, styled by severity, and scrolls to
	''' the end.
	''' </summary>
	Private Sub UpdateLogging(ByVal readData As String)
		Try
			Dim readClass As String = ""
			' This local StringBuilder shadows the form's myHTML control, which is why the control
			' is reached through Me.myHTML below.
			Dim myHTML As New Text.StringBuilder("")
			' Skips rendering when the text hashes the same as the last render, or when it is the
			' _NO_UPDATE_ marker.
			If (readData.GetHashCode <> lastLogHash) And readData <> "_NO_UPDATE_" Then
				myHTML.Append(logHeader)
				For Each myLine As String In Split(readData, vbNewLine)
					' The severity must sit in brackets starting at the 26th character. A line of
					' 25 characters followed by "[1]..." yields "1" and the class logwarning. For
					' an unmatched line readClass keeps the previous line's class, which is empty
					' before the first match.
					Select Case Regex.Replace(myLine, "(.{25})\[([^\]]+)\].*", "$2")
						Case "0"
							readClass = "logok"
							' A level-0 line tagged [SYS] right after the level is classed as
							' system rather than ok.
							If Regex.IsMatch(myLine, "(.{25})\[([0-9])\]\[(SYS)\].*") Then readClass = "logsystem"
						Case "1" : readClass = "logwarning"
						Case "2" : readClass = "logerror"
						Case "3" : readClass = "logdebug"
					End Select
					' HtmlEncode keeps characters such as < and & in log text from being read as
					' markup.
					myHTML.Append("<tr><td class='" & readClass & "'>" & System.Net.WebUtility.HtmlEncode(myLine) & "</td></tr>")
					MainDoEvents()
				Next
				' Closes a table that logHeader is expected to open. The findend element is the
				' scroll target.
				myHTML.Append("</table><div id='findend'>&nbsp;</div></body></html>")
				Me.myHTML.Text = myHTML.ToString
				Me.myHTML.ScrollToElement("findend")
				' The hash is stored only after a full render, so a failed render is retried on
				' the next tick.
				lastLogHash = readData.GetHashCode
			End If
		Catch ex As Exception
			' Variables declared inside Try are not in scope here, so myHTML refers to the form's
			' control.
			myHTML.Text = "" : myHeader.Text = "Daemon Logging"
		End Try
	End Sub

	''' <summary>
	''' Pushes current daemon states into the list items. isUpdating is set for the whole pass, and
	''' the lists' BeginUpdate defers repainting until Finally.
	''' </summary>
	Private Sub RefreshServices()
		Try
			isUpdating = True
			list1.BeginUpdate()
			list2.BeginUpdate()
			list3.BeginUpdate()
			If gRemoteConnected And frmMain.lRemoteServer <> "localhost" Then
				' Remote mode hands everything to UpdateServiceContent in a single call, with no
				' name, index or item.
				UpdateServiceContent("", 0, Nothing)
			Else
				' ============ Daemons ============
				UpdateServiceContent(gInfo.ServiceName & "1", 1, list1.Items(0))
				' Daemons map to lists by tens. Daemon 14 goes to list2.Items(3) and daemon 25 to
				' list3.Items(4). Each block updates all ten slots once NumDaemons passes its
				' threshold, so each list needs ten items.
				If gInfo.NumDaemons > 1 Then
					For x As Integer = 2 To 10
						UpdateServiceContent(gInfo.ServiceName & x.ToString, x, list1.Items(x - 1))
						MainDoEvents()
					Next
				End If
				If gInfo.NumDaemons > 10 Then
					For x As Integer = 11 To 20
						UpdateServiceContent(gInfo.ServiceName & x.ToString, x, list2.Items(x - 11))
						MainDoEvents()
					Next
				End If
				If gInfo.NumDaemons > 20 Then
					For x As Integer = 21 To 30
						UpdateServiceContent(gInfo.ServiceName & x.ToString, x, list3.Items(x - 21))
						MainDoEvents()
					Next
				End If
			End If
		Catch ex As Exception
		Finally
			' Runs even after a swallowed error, so the lists always resume painting and waiting
			' callers are released.
			list1.EndUpdate() : list2.EndUpdate() : list3.EndUpdate()
			isUpdating = False
		End Try
	End Sub

End Class
