' Edits one job-ticket trigger setting that is held as a single MASTER_SEP_5-delimited string in
' setupData. Load splits that string into six fields and restores the controls from it, and
' SaveSettings rebuilds the string in the same field order after cmdOk_Click has validated the
' input. The job ticket comes from one of two sources. In FILE mode it is a file path, and
' variable names are read from that file's lines. In DATABASE mode the ticket names come from the
' WEB database or from a remote server. The option handlers switch which controls are usable and
' clear the lists, and selecting DATABASE loads the tickets.
Imports ComponentFactory.Krypton.Toolkit
Imports System.IO
Imports System.Text.RegularExpressions

Public Class frmTriggerJobTicket

    ''' <summary>
    ''' Read only in Load and overwritten by SaveSettings, so it must be set before the form loads
    ''' for a previous setting to be restored; an empty string leaves the controls as designed.
    ''' </summary>
    Public setupData As String = ""

    'data: jobticket, varname, value, optionDB, Tickets DB id, trigger type 

    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

    ''' <summary>
    ''' Fills the ticket ID list with the local and the shared variable names, each wrapped in angle
    ''' brackets; a stored ticket ID is restored only if it matches one of these entries exactly.
    ''' </summary>
    Private Sub frmTriggerSetup_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        'load ticket variables
        cmbTicketID.Items.Clear()
        If gVariables IsNot Nothing Then
            For Each v As clsVariable In gVariables
                cmbTicketID.Items.Add("<" & v.varName & ">")
            Next
        End If
        If gVariablesShared IsNot Nothing Then
            For Each v As clsVariable In gVariablesShared
                cmbTicketID.Items.Add("<" & v.varName & ">")
            Next
        End If

        If setupData <> "" Then

            'data: jobticket, varname, value, optionDB, Tickets DB id, trigger type 

            Dim vData() As String = Split(setupData, MASTER_SEP_5, -1, CompareMethod.Text)
            'v0=jobticketname
            'v1=varname
            'v2=value
            'v3=optionDB
            'v4=dbID
            'v5=triggerType
            ReDim Preserve vData(5)

            ' The ReDim above pads a short string to six entries, so indexes up to 5 cannot fail.
            ' A missing or unknown trigger type counts as TICKET, because only the exact text
            ' VALUE selects the variable trigger.
            If vData(5) = "VALUE" Then
                optTriggerVariable.Checked = True
            Else
                optTriggerTicket.Checked = True
            End If

            ' The combo texts are assigned after the source option is set, because both source
            ' handlers clear these combos when they run. Checking optDATABASE, if it was not
            ' already checked, runs LoadTickets first, so the Contains tests see the current
            ' ticket names and silently drop stored names that are no longer listed.
            If vData(3) = "DATABASE" Then
                optDATABASE.Checked = True
                If cmbJobTicket.Items.Contains(vData(0)) Then
                    cmbJobTicket.Text = vData(0)
                End If
                If cmbVarname.Items.Contains(vData(1)) Then
                    cmbVarname.Text = vData(1)
                End If
            Else
                ' In FILE mode the job ticket is a free file path, so the text is restored without
                ' checking it against the list.
                cmbJobTicket.Text = vData(0)
                cmbVarname.Text = vData(1)
            End If
            txtValue.Text = vData(2)

            If vData(4) <> "" Then
                If cmbTicketID.Items.Contains(vData(4)) Then
                    cmbTicketID.Text = vData(4)
                End If
            End If

        End If

        'disable test, remote section for trigger not implemented yet
        cmdTest.Enabled = optFILE.Checked And Not (gRemoteConnected And frmMain.lRemoteServer <> "localhost")

    End Sub

    ''' <summary>
    ''' Checks the fields in order and stops at the first empty one, leaving its error icon set.
    ''' FILE needs a job ticket, a variable name and a value; DATABASE needs a job ticket and a
    ''' ticket ID only.
    ''' </summary>
    Private Sub cmdOk_Click(sender As Object, e As EventArgs) Handles cmdOk.Click

        If cmbJobTicket.Text = "" Then
            ErrorProvider1.SetError(cmbJobTicket, "Jobticket not configured!")
            Exit Sub
        Else
            ErrorProvider1.SetError(cmbJobTicket, "")
        End If

        If optFILE.Checked Then
            If cmbVarname.Text = "" Then
                ErrorProvider1.SetError(cmbVarname, "Jobticket Variable Name not configured!")
                Exit Sub
            Else
                ErrorProvider1.SetError(cmbVarname, "")
            End If

            If txtValue.Text = "" Then
                ErrorProvider1.SetError(txtValue, "Value not configured!")
                Exit Sub
            Else
                ErrorProvider1.SetError(txtValue, "")
            End If
        Else
            If cmbTicketID.Text = "" Then
                ErrorProvider1.SetError(cmbTicketID, "TicketID Variable Name not configured!")
                Exit Sub
            Else
                ErrorProvider1.SetError(cmbTicketID, "")
            End If
        End If

        SaveSettings()

        ' Setting DialogResult closes a modally shown form and returns OK to the caller only after
        ' setupData has been rebuilt.
        DialogResult = Windows.Forms.DialogResult.OK

    End Sub

    ''' <summary>
    ''' Writes the fields in the order Load reads them. For example, file t.txt, variable X, value
    ''' 1, FILE, an empty ticket ID and the variable trigger give t.txt, X, 1, FILE, empty and VALUE
    ''' joined by MASTER_SEP_5.
    ''' </summary>
    Private Sub SaveSettings()
        setupData = ""
        setupData = cmbJobTicket.Text & MASTER_SEP_5
        setupData &= cmbVarname.Text & MASTER_SEP_5
        setupData &= txtValue.Text & MASTER_SEP_5
        If optFILE.Checked Then
            setupData &= "FILE" & MASTER_SEP_5
        Else
            setupData &= "DATABASE" & MASTER_SEP_5
        End If
        setupData &= cmbTicketID.Text & MASTER_SEP_5

        If optTriggerTicket.Checked Then
            setupData &= "TICKET"
        Else
            setupData &= "VALUE"
        End If
    End Sub

    ''' <summary>
    ''' Replaces the job ticket list by one of two paths. When connected to a server other than
    ''' localhost, it asks the remote for tickets; otherwise it queries the local WEB database for
    ''' enabled ticket names, sorted by name. Any exception is shown in a message box and leaves the
    ''' list cleared.
    ''' </summary>
    Private Sub LoadTickets()
        Try
            cmbJobTicket.Items.Clear()
            cmbJobTicket.Text = ""

            If gRemoteConnected And frmMain.lRemoteServer <> "localhost" Then
                If RemoteAlive() Then
                    'tasktype = webloadtickets
                    'input = DBpresetname
                    'adesso che il remote è aggiornato ricevo dei tickets e li carico localmente
                    Dim response As String = frmMain.server.Task(frmMain.serverSessionID, "webloadtickets", {GetWEBinfo(gDatabasePresets.Item("WEB"))})
                    ' The remote reply is either an error text starting with ERROR: or ticket
                    ' names joined by MASTER_SEP_5. Empty pieces, such as one after a trailing
                    ' separator, are skipped.
                    If response.StartsWith("ERROR:") Then
                        MessageBox.Show(response, "Remote Load Tickets", MessageBoxButtons.OK, MessageBoxIcon.Warning)
                    Else
                        Dim records() As String = Split(response, MASTER_SEP_5, -1, CompareMethod.Text)
                        For Each recT As String In records
                            If recT <> "" Then
                                cmbJobTicket.Items.Add(recT)
                            End If
                        Next
                    End If
                Else
                    RemoteDie()

                End If
            Else
                If OpenWEBDatabase(gDatabasePresets.Item("WEB"), True, False) Then

                    If gDatabase.Item("WEB").Query("SELECT colName FROM WEB_TICKETS WHERE colEnabled='1' ORDER BY colName") Then
                        If gDatabase.Item("WEB").ReadDataset.Tables(0).Rows.Count > 0 Then
                            For Each rec As DataRow In gDatabase.Item("WEB").ReadDataset.Tables(0).Rows
                                ' Appending an empty string makes each item a String taken from
                                ' the column value.
                                cmbJobTicket.Items.Add(rec.Item("colName") & "")
                            Next
                        End If
                    End If
                    ' The handle is closed whether or not the query succeeded, but this line is
                    ' skipped if an exception is thrown before it.
                    dbCloseHandle("WEB")

                End If

            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Load Tickets", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub

    Private Sub cmdCancel_Click(sender As Object, e As EventArgs) Handles cmdCancel.Click
        DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub

    Private Sub cmdBrowseJobticket_Click(sender As Object, e As EventArgs) Handles cmdBrowseJobticket.Click
        With OpenFileDialog
            ' The dialog starts at the current path only when the text has no invalid path
            ' characters, which the Path methods below could reject.
            If cmbJobTicket.Text <> "" And cmbJobTicket.Text.IndexOfAny(Path.GetInvalidPathChars()) < 0 Then
                .InitialDirectory = Path.GetDirectoryName(cmbJobTicket.Text)
                .FileName = Path.GetFileName(cmbJobTicket.Text)
            Else
                .FileName = ""
            End If

            If .ShowDialog() = DialogResult.OK Then
                cmbJobTicket.Text = .FileName
            End If
        End With
    End Sub
    Private Sub cmdImportJobticket_Click(sender As Object, e As EventArgs) Handles cmdImportJobticket.Click
        'load variables
        If ImportVarNames() Then
            ' The count shown is the size of cmbVarname after the import, which is one entry per
            ' nonblank line of the file.
            MessageBox.Show(cmbVarname.Items.Count.ToString & " variables imported from jobticket System.IO.File.", "Import Complete", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
    End Sub

    ''' <summary>
    ''' Reads the job ticket file in the system default encoding and adds one name per nonblank
    ''' line: the text before the first colon. For example, Customer:ACME:1 gives Customer, while a
    ''' line with no colon, or one that starts with a colon, is added whole. Returns True only if
    ''' the file exists and was read through. A missing file returns False with no message, after
    ''' the list has already been cleared.
    ''' </summary>
    Private Function ImportVarNames() As Boolean
        Try
            cmbVarname.Items.Clear()
            If FileExists(cmbJobTicket.Text) Then
                Dim record As String
                Using reader As New StreamReader(cmbJobTicket.Text, System.Text.Encoding.Default)
                    While Not reader.EndOfStream
                        record = reader.ReadLine
                        If record.Trim <> "" Then
                            cmbVarname.Items.Add(Regex.Replace(record, "^([^:]+):.*", "$1"))
                        End If
                    End While
                End Using
                Return True
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, "Error", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
        Return False
    End Function

    ''' <summary>
    ''' Keeps the caret and selection that focusing the combo could reset, then shows the shared
    ''' context menu at the click point.
    ''' </summary>
    Private Sub picVarname_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picVarname.MouseDown
        With cmbVarname
            Dim start As Integer = .SelectionStart
            Dim length As Integer = .SelectionLength
            .Focus()
            .SelectionStart = start
            .SelectionLength = length
        End With
        Call ManagerContextPopupMenu(Me).Show(sender, e.Location)
    End Sub

    ''' <summary>
    ''' Same as for the variable name: the job ticket combo keeps its selection while the context
    ''' menu opens.
    ''' </summary>
    Private Sub picJobticket_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picJobticket.MouseDown
        With cmbJobTicket
            Dim start As Integer = .SelectionStart
            Dim length As Integer = .SelectionLength
            .Focus()
            .SelectionStart = start
            .SelectionLength = length
        End With
        Call ManagerContextPopupMenu(Me).Show(sender, e.Location)
    End Sub

    ''' <summary>
    ''' A text box keeps its own selection on focus, so only focus is set before the menu opens.
    ''' </summary>
    Private Sub picValue_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picValue.MouseDown
        txtValue.Focus()
        Call ManagerContextPopupMenu(Me).Show(sender, e.Location)
    End Sub

    ''' <summary>
    ''' SaveSettings overwrites setupData here, so if Cancel is pressed after a test, setupData
    ''' still holds the tested settings. The status bar is refreshed so the wait text shows before
    ''' the blocking call.
    ''' </summary>
    Private Sub cmdTest_Click(sender As Object, e As EventArgs) Handles cmdTest.Click
        Cursor = Cursors.WaitCursor
        txtStatusInfo.Text = "Running trigger, please wait..."
        sbStatus.Refresh()
        SaveSettings()
        Dim result As Boolean = TriggerJobTicketTest(Split(setupData, MASTER_SEP_5, -1, CompareMethod.Text))
        Cursor = Cursors.Default
        txtStatusInfo.Text = "Trigger result: " & result.ToString
        MessageBox.Show(result.ToString, "Trigger Result", MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub

    ''' <summary>
    ''' DATABASE supports only the ticket trigger. Checking optTriggerTicket also runs its handler,
    ''' which disables panelFILE. The ticket list is reloaded each time this option is selected.
    ''' </summary>
    Private Sub optDATABASE_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optDATABASE.CheckedChanged
        If optDATABASE.Checked Then
            cmdTest.Enabled = False
            cmdBrowseJobticket.Enabled = False
            cmdImportJobticket.Enabled = False

            lblTicketID.Enabled = True
            cmbTicketID.Enabled = True

            gbCondition.Enabled = False
            optTriggerTicket.Checked = True
            optTriggerTicket.Enabled = False
            optTriggerVariable.Enabled = False
            panelFILE.Enabled = False

            cmbVarname.Items.Clear()
            cmbVarname.Text = ""

            LoadTickets()
        End If
    End Sub

    ''' <summary>
    ''' Switching to FILE clears the job ticket and variable names, so anything entered under the
    ''' other mode is discarded. panelFILE follows the same rule as the trigger handlers below.
    ''' </summary>
    Private Sub optFILE_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optFILE.CheckedChanged
        If optFILE.Checked Then
            cmdTest.Enabled = True
            cmdBrowseJobticket.Enabled = True
            cmdImportJobticket.Enabled = True

            lblTicketID.Enabled = False
            cmbTicketID.Enabled = False

            gbCondition.Enabled = True
            optTriggerTicket.Enabled = True
            optTriggerVariable.Enabled = True
            panelFILE.Enabled = optTriggerVariable.Checked

            cmbJobTicket.Items.Clear()
            cmbJobTicket.Text = ""

            cmbVarname.Items.Clear()
            cmbVarname.Text = ""

        End If

    End Sub

    ''' <summary>
    ''' panelFILE is usable only while the variable trigger is selected; this handler and the next
    ''' one keep that rule each time the selection changes.
    ''' </summary>
    Private Sub optTriggerTicket_CheckedChanged(sender As Object, e As EventArgs) Handles optTriggerTicket.CheckedChanged
        panelFILE.Enabled = False
    End Sub

    Private Sub optTriggerVariable_CheckedChanged(sender As Object, e As EventArgs) Handles optTriggerVariable.CheckedChanged
        panelFILE.Enabled = True
    End Sub
End Class
