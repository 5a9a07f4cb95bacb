' Applies a job ticket command, passed as a positional string array, either through ticket helper
' calls or directly against the WEB_JOBS database table. When the type field is empty or FILE, up
' to five fields each are read into variables, written, added and removed by helper calls keyed by
' the ticket name. Otherwise the ticket row is loaded by its ID, and requested fields are copied
' into variables. Write fields are then merged into the packed colData string and saved back, an
' optional file is copied and registered, feedback is stored, and the ticket is closed or deleted.
' Every database statement is retried up to a configurable limit with a reconnect between
' attempts, and all normal and failure paths meet at finishJobTicket, which closes the _JOBTICKET_
' handle.
Imports System.IO


Partial Module modCommonDaemons

    ''' <summary>
    ''' Data holds the positional fields listed below. DataOrg is indexed the same way but supplies
    ''' only the variable names for the read slots (indexes 3, 5, 7, 9, 11); ticket names and values
    ''' always come from Data. Any exception, including one from parsing a non-numeric retries
    ''' field, ends up in the Catch at the bottom.
    ''' </summary>
    Friend Sub RunJobTicket(Data() As String, DataOrg() As String)
        Try

            'Data(0)  = bizFLOW function
            'Data(1)  = jobticket name
            'Data(2)  = Tickets (read field 1)
            'Data(3)  = Variables (read field 1)
            'Data(4)  = Tickets (read field 2)
            'Data(5)  = Variables (read field 2)
            'Data(6)  = Tickets (read field 3)
            'Data(7)  = Variables (read field 3)
            'Data(8)  = Tickets (read field 4)
            'Data(9)  = Variables (read field 4)
            'Data(10) = Tickets (read field 5)
            'Data(11) = Variables (read field 5)
            'Data(12) = Tickets (write field 1)
            'Data(13) = Values (write field 1)
            'Data(14) = Tickets (write field 2)
            'Data(15) = Values (write field 2)
            'Data(16) = Tickets (write field 3)
            'Data(17) = Values (write field 3)
            'Data(18) = Tickets (write field 4)
            'Data(19) = Values (write field 4)
            'Data(20) = Tickets (write field 5)
            'Data(21) = Values (write field 5)
            'Data(22) = Tickets (add field 1)
            'Data(23) = Values (add field 1)
            'Data(24) = Tickets (add field 2)
            'Data(25) = Values (add field 2)
            'Data(26) = Tickets (add field 3)
            'Data(27) = Values (add field 3)
            'Data(28) = Tickets (add field 4)
            'Data(29) = Values (add field 4)
            'Data(30) = Tickets (add field 5)
            'Data(31) = Values (add field 5)
            'Data(32) = Tickets (remove field 1)
            'Data(33) = Tickets (remove field 2)
            'Data(34) = Tickets (remove field 3)
            'Data(35) = Tickets (remove field 4)
            'Data(36) = Tickets (remove field 5)
            'Data(37) = type
            'Data(38) = ID
            'Data(39) = Close
            'Data(40) = Feedback
            'Data(41) = Pad en naar bestand
            'Data(42) = Toelichting bij bestand 1
            'Data(43) = BizWEB linked directory
            'Data(44) = retries

            Dim amount As Integer
            ' Holds the SQL text of the statement being run, reused by each retry loop and quoted
            ' in its warning and error log lines.
            Dim query As String
            ' Copied from colInteractive; the file upload needs it to equal 1, and at close time a
            ' nonzero value marks the row done while zero deletes it.
            Dim interactive As Integer
            ' Packed ticket fields from colData: entries of the form name]#[value, each followed
            ' by ]:[.
            Dim data2 As String


            'DAEMON job ticket
            '*****************

            If Data(44) = "" Then Data(44) = "4"
            ' amount caps the retries after a failed statement, so the default 4 allows up to five
            ' attempts per statement with a 250 ms pause before each retry; 0 or a negative value
            ' makes the first failure final.
            amount = Integer.Parse(Data(44))

            ' An empty type or FILE selects the helper-based path keyed by the ticket name in
            ' Data(1); any other type works on the WEB_JOBS row identified by the ID in Data(38).
            If Data(37) = "" Or Data(37) = "FILE" Then
                ' Reads run before writes, adds and removes, so the target variables receive the
                ' ticket values as they stood before this call changes them.
                LogMessage("-- Processing Jobticket: " & Data(1), LogMessageEnum.eNormal, gAutoLog)

                'This is the post-process stage once the client read his/her variable (there where updates from the client on the ticket, eg. set done)
                '--------------------------------------------------------------------------------------------------------------------

                'Read tickets into variables
                If Data(2) <> "" Then lSave2Variable(DataOrg(3), GetTicketVariable(Data(1), Data(2), False), "READ", Data(2))
                If Data(4) <> "" Then lSave2Variable(DataOrg(5), GetTicketVariable(Data(1), Data(4), False), "READ", Data(4))
                If Data(6) <> "" Then lSave2Variable(DataOrg(7), GetTicketVariable(Data(1), Data(6), False), "READ", Data(6))
                If Data(8) <> "" Then lSave2Variable(DataOrg(9), GetTicketVariable(Data(1), Data(8), False), "READ", Data(8))
                If Data(10) <> "" Then lSave2Variable(DataOrg(11), GetTicketVariable(Data(1), Data(10), False), "READ", Data(10))

                'Write variables into tickets
                If Data(12) <> "" Then TicketWriteValue(Data(1), Data(12), Data(13), False)
                If Data(14) <> "" Then TicketWriteValue(Data(1), Data(14), Data(15), False)
                If Data(16) <> "" Then TicketWriteValue(Data(1), Data(16), Data(17), False)
                If Data(18) <> "" Then TicketWriteValue(Data(1), Data(18), Data(19), False)
                If Data(20) <> "" Then TicketWriteValue(Data(1), Data(20), Data(21), False)

                'Add variables into tickets
                If Data(22) <> "" Then TicketAddValue(Data(1), Data(22), Data(23), False)
                If Data(24) <> "" Then TicketAddValue(Data(1), Data(24), Data(25), False)
                If Data(26) <> "" Then TicketAddValue(Data(1), Data(26), Data(27), False)
                If Data(28) <> "" Then TicketAddValue(Data(1), Data(28), Data(29), False)
                If Data(30) <> "" Then TicketAddValue(Data(1), Data(30), Data(31), False)

                'Remove
                If Data(32) <> "" Then TicketRemoveValue(Data(1), Data(32), False)
                If Data(33) <> "" Then TicketRemoveValue(Data(1), Data(33), False)
                If Data(34) <> "" Then TicketRemoveValue(Data(1), Data(34), False)
                If Data(35) <> "" Then TicketRemoveValue(Data(1), Data(35), False)
                If Data(36) <> "" Then TicketRemoveValue(Data(1), Data(36), False)
            Else
                'This is the "client" stage where the user received the task/file and can update something on the ticket
                '----------------------------------------------------------------------------------------------------
                Dim z2 As Integer = 0
                ' z2 counts retries for the current statement; starting it at 0 here lets the
                ' initial SELECT retry count against the same limit, and each later statement
                ' resets it.
                LogMessage("-- Processing Jobticket: " & Data(1) & " (" & Data(38) & "), retries=" & amount.ToString, LogMessageEnum.eNormal, gAutoLog)

                If Data(40) <> "" Then LogMessage(" • feedback:  " & Data(40), LogMessageEnum.eNormal, gAutoLog)

                'Open database
                If OpenTicketDatabase() Then
                    'Read current ticket data
                    query = "SELECT * FROM WEB_JOBS WHERE colID='" & Replace(Data(38), "'", "''") & "'"
' Jumped back to after a failed SELECT while retries remain; the query text is unchanged, so the
' same row is requested again on the reopened handle.
retryGetTicketData:
                    If gDatabase("_JOBTICKET_").Query(query) Then
                        ' A missing row is not retried: it is logged as a nonexistent ticket, and
                        ' the method falls through to close the handle.
                        If gDatabase("_JOBTICKET_").ReadDataset.Tables(0).Rows.Count > 0 Then
                            ' Only the first row is read; interactive and data2 feed every later
                            ' step.
                            interactive = gDatabase("_JOBTICKET_").ReadDataset.Tables(0).Rows(0).Item("colInteractive")
                            data2 = gDatabase("_JOBTICKET_").ReadDataset.Tables(0).Rows(0).Item("colData")

                            ' Read slots: the pseudo-names $Timestamp and $Username are served
                            ' from the row's own columns, and any other name is looked up among
                            ' the packed entries of colData.
                            If Data(2) <> "" Or Data(4) <> "" Or Data(6) <> "" Or Data(8) <> "" Or Data(10) <> "" Then
                                ' The timestamp becomes day-month-year with a 24-hour time, two
                                ' digits per part except the four-digit year.
                                If Data(2) = "$Timestamp" Then lSave2Variable(DataOrg(3), Format(gDatabase("_JOBTICKET_").ReadDataset.Tables(0).Rows(0).Item("colTimestamp"), "dd-MM-yyyy HH:mm:ss"), "READ", Data(2))
                                ' Appending an empty string turns the column value into a string
                                ' before it is stored.
                                If Data(2) = "$Username" Then lSave2Variable(DataOrg(3), gDatabase("_JOBTICKET_").ReadDataset.Tables(0).Rows(0).Item("colUsername") & "", "READ", Data(2))
                                If Data(4) = "$Timestamp" Then lSave2Variable(DataOrg(5), Format(gDatabase("_JOBTICKET_").ReadDataset.Tables(0).Rows(0).Item("colTimestamp"), "dd-MM-yyyy HH:mm:ss"), "READ", Data(4))
                                If Data(4) = "$Username" Then lSave2Variable(DataOrg(5), gDatabase("_JOBTICKET_").ReadDataset.Tables(0).Rows(0).Item("colUsername") & "", "READ", Data(4))
                                If Data(6) = "$Timestamp" Then lSave2Variable(DataOrg(7), Format(gDatabase("_JOBTICKET_").ReadDataset.Tables(0).Rows(0).Item("colTimestamp"), "dd-MM-yyyy HH:mm:ss"), "READ", Data(6))
                                If Data(6) = "$Username" Then lSave2Variable(DataOrg(7), gDatabase("_JOBTICKET_").ReadDataset.Tables(0).Rows(0).Item("colUsername") & "", "READ", Data(6))
                                If Data(8) = "$Timestamp" Then lSave2Variable(DataOrg(9), Format(gDatabase("_JOBTICKET_").ReadDataset.Tables(0).Rows(0).Item("colTimestamp"), "dd-MM-yyyy HH:mm:ss"), "READ", Data(8))
                                If Data(8) = "$Username" Then lSave2Variable(DataOrg(9), gDatabase("_JOBTICKET_").ReadDataset.Tables(0).Rows(0).Item("colUsername") & "", "READ", Data(8))
                                If Data(10) = "$Timestamp" Then lSave2Variable(DataOrg(11), Format(gDatabase("_JOBTICKET_").ReadDataset.Tables(0).Rows(0).Item("colTimestamp"), "dd-MM-yyyy HH:mm:ss"), "READ", Data(10))
                                If Data(10) = "$Username" Then lSave2Variable(DataOrg(11), gDatabase("_JOBTICKET_").ReadDataset.Tables(0).Rows(0).Item("colUsername") & "", "READ", Data(10))

                                ' Because every entry ends with ]:[, splitting leaves an empty
                                ' last element, which the entry <> "" test skips.
                                Dim r() As String = Split(data2, "]:[", -1, CompareMethod.Text)
                                For Each entry As String In r
                                    If entry <> "" Then
                                        Dim name As String = Split(entry, "]#[", -1, CompareMethod.Text)(0)
                                        ' Stored values carry line breaks as the token {CRLF};
                                        ' only this read path expands it, so variables receive
                                        ' real CR LF pairs.
                                        Dim var As String = Replace(Split(entry, "]#[", -1, CompareMethod.Text)(1), "{CRLF}", vbCrLf)

                                        ' A name may match several slots, and each matching slot
                                        ' is filled from the same entry.
                                        If Data(2) = name Then lSave2Variable(DataOrg(3), var, "READ", Data(2))
                                        If Data(4) = name Then lSave2Variable(DataOrg(5), var, "READ", Data(4))
                                        If Data(6) = name Then lSave2Variable(DataOrg(7), var, "READ", Data(6))
                                        If Data(8) = name Then lSave2Variable(DataOrg(9), var, "READ", Data(8))
                                        If Data(10) = name Then lSave2Variable(DataOrg(11), var, "READ", Data(10))
                                    End If
                                Next
                            End If


                            'Write
                            If Data(12) <> "" Or Data(14) <> "" Or Data(16) <> "" Or Data(18) <> "" Or Data(20) <> "" Then
                                ' Rebuilds colData entry by entry in its stored order, replacing
                                ' the value of any entry named by a write slot and copying all
                                ' others unchanged; a name not already present is not added. For
                                ' example, a]#[1]:[b]#[2]:[ with Data(12)=b and Data(13)=9 becomes
                                ' a]#[1]:[b]#[9]:[.
                                Dim newdata As String = ""
                                Dim r() As String = Split(data2, "]:[", -1, CompareMethod.Text)
                                For Each entry As String In r
                                    If entry <> "" Then
                                        Dim name As String = Split(entry, "]#[", -1, CompareMethod.Text)(0)
                                        ' var stays in its stored form here, without {CRLF}
                                        ' expansion, so untouched entries are written back exactly
                                        ' as read.
                                        Dim var As String = Split(entry, "]#[", -1, CompareMethod.Text)(1)

                                        newdata = newdata & name & "]#["

                                        ' The ElseIf chain means that if two write slots name the
                                        ' same entry, the lower-numbered slot wins. Written values
                                        ' go in as given, with no {CRLF} encoding.
                                        If Data(12) = name Then
                                            newdata = newdata & Data(13) & "]:["
                                            LogMessage("WRITE -> " & name & " = " & Data(13), LogMessageEnum.eNormal, gAutoLog)
                                        ElseIf Data(14) = name Then
                                            newdata = newdata & Data(15) & "]:["
                                            LogMessage("WRITE -> " & name & " = " & Data(15), LogMessageEnum.eNormal, gAutoLog)
                                        ElseIf Data(16) = name Then
                                            newdata = newdata & Data(17) & "]:["
                                            LogMessage("WRITE -> " & name & " = " & Data(17), LogMessageEnum.eNormal, gAutoLog)
                                        ElseIf Data(18) = name Then
                                            newdata = newdata & Data(19) & "]:["
                                            LogMessage("WRITE -> " & name & " = " & Data(19), LogMessageEnum.eNormal, gAutoLog)
                                        ElseIf Data(20) = name Then
                                            newdata = newdata & Data(21) & "]:["
                                            LogMessage("WRITE -> " & name & " = " & Data(21), LogMessageEnum.eNormal, gAutoLog)
                                        Else
                                            newdata = newdata & var & "]:["
                                        End If
                                    End If
                                Next

                                ' The rebuilt string replaces colData in one UPDATE; an empty
                                ' colData yields an empty newdata, since its only split element is
                                ' skipped.
                                query = "UPDATE WEB_JOBS SET colData='" & DR(newdata) & "' WHERE colID='" & Replace(Data(38), "'", "''") & "'"
                                z2 = 0
                                ' Retry pattern shared by every statement below: on failure, while
                                ' z2 is below amount, log a warning, wait 250 ms, close and reopen
                                ' the handle, then run the same query again. Once the limit is
                                ' reached, log an error and jump to finishJobTicket, skipping all
                                ' later steps. A failed reopen is only logged, and the loop still
                                ' retries the query.
                                Do While Not gDatabase("_JOBTICKET_").Query(query)
                                    If amount > 0 And z2 < amount Then
                                        LogMessage(">>> WARNING: " & gDatabase("_JOBTICKET_").ErrorMessage & " (" & query & "), retrying...", LogMessageEnum.eWarning, True)
                                        z2 = z2 + 1
                                        System.Threading.Thread.Sleep(250)

                                        dbCloseHandle("_JOBTICKET_", True)
                                        If Not OpenTicketDatabase() Then LogMessage(">>> WARNING: Can't open database!" & gDatabase("_JOBTICKET_").ErrorMessage, LogMessageEnum.eWarning, True)
                                    Else
                                        LogMessage(">>> ERROR: " & gDatabase("_JOBTICKET_").ErrorMessage & " (" & query & ")", LogMessageEnum.eError, True)
                                        GoTo finishJobTicket
                                    End If
                                Loop
                            End If

                            'Upload file
                            If Data(41) <> "" Then
                                ' Files are attached only to interactive tickets; otherwise an
                                ' error is logged and processing continues with feedback and
                                ' closing.
                                If interactive = 1 Then
                                    ' Builds <linked directory>\Files\<ID>, adding the backslash
                                    ' only when Data(43) does not already end with one; for
                                    ' example X:\web and ID 17 give X:\web\Files\17.
                                    Dim location As String = Data(43)
                                    If location.Substring(location.Length - 1, 1) = "\" Then
                                        location = location & "Files\" & Data(38)
                                    Else
                                        location = location & "\Files\" & Data(38)
                                    End If

                                    LogMessage(" • Copying file [" & Path.GetFileName(Data(41)) & "] to [" & location & "] ...", LogMessageEnum.eNormal, gAutoLog)

                                    ' The per-ticket folder is created on first use, so later
                                    ' uploads for the same ID reuse it.
                                    If DirectoryExists(location) = False Then
                                        Directory.CreateDirectory(location)
                                    End If
                                    ' The copy keeps the source file's own name, and the row
                                    ' inserted next stores that same name, linking the copy to the
                                    ' ticket through colID.
                                    _FileCopy(Data(41), location & "\" & Path.GetFileName(Data(41)), False)
                                    ' colDownloaded starts at '0' for each new file row.
                                    query = "INSERT INTO WEB_JOB_FILES ([colID],[colFileName],[colFileDescription],[colDownloaded]) VALUES ('" & Replace(Data(38), "'", "''") & "','" & DR(Path.GetFileName(Data(41))) & "','" & DR(Data(42)) & "','0')"
                                    z2 = 0
                                    Do While Not gDatabase("_JOBTICKET_").Query(query)
                                        If amount > 0 And z2 < amount Then
                                            LogMessage(">>> WARNING: " & gDatabase("_JOBTICKET_").ErrorMessage & " (" & query & "), retrying...", LogMessageEnum.eWarning, True)
                                            z2 = z2 + 1
                                            System.Threading.Thread.Sleep(250)

                                            dbCloseHandle("_JOBTICKET_", True)
                                            If Not OpenTicketDatabase() Then LogMessage(">>> WARNING: Can't open database!" & gDatabase("_JOBTICKET_").ErrorMessage, LogMessageEnum.eWarning, True)
                                        Else
                                            LogMessage(">>> ERROR: " & gDatabase("_JOBTICKET_").ErrorMessage & " (" & query & ")", LogMessageEnum.eError, True)
                                            GoTo finishJobTicket
                                        End If
                                    Loop
                                    ' Reached only after the INSERT succeeded, since a final
                                    ' failure jumps to finishJobTicket.
                                    LogMessage(" • WEB database updated with new file [" & Path.GetFileName(Data(41)) & "]", LogMessageEnum.eNormal, gAutoLog)
                                Else
                                    LogMessage(">>> ERROR: Can't upload file to WEB when Job Ticket is not interactive!", LogMessageEnum.eError, True)
                                End If
                            End If

                            'Update feedback
                            If Data(40) <> "" Then
                                ' Feedback is stored whenever it is given, independent of closing;
                                ' a close with feedback writes it again together with the status.
                                query = "UPDATE WEB_JOBS SET colFeedback='" & DR(Data(40)) & "' WHERE colID='" & Replace(Data(38), "'", "''") & "'"
                                z2 = 0
                                Do While Not gDatabase("_JOBTICKET_").Query(query)
                                    If amount > 0 And z2 < amount Then
                                        LogMessage(">>> WARNING: " & gDatabase("_JOBTICKET_").ErrorMessage & " (" & query & "), retrying...", LogMessageEnum.eWarning, True)
                                        z2 = z2 + 1
                                        System.Threading.Thread.Sleep(250)

                                        dbCloseHandle("_JOBTICKET_", True)
                                        If Not OpenTicketDatabase() Then LogMessage(">>> WARNING: Can't open database!" & gDatabase("_JOBTICKET_").ErrorMessage, LogMessageEnum.eWarning, True)
                                    Else
                                        LogMessage(">>> ERROR: " & gDatabase("_JOBTICKET_").ErrorMessage & " (" & query & ")", LogMessageEnum.eError, True)
                                        GoTo finishJobTicket
                                    End If
                                Loop
                            End If

                            'Update ticket
                            If Data(39) = "1" Then
                                ' Data(39) equal to 1 closes the ticket: an interactive ticket
                                ' (any nonzero value) keeps its row with status done, while a
                                ' non-interactive one has its row deleted.
                                If interactive Then
                                    'Update status
                                    query = "UPDATE WEB_JOBS SET colFeedback='" & DR(Data(40)) & "', colStatus='done' WHERE colID='" & Replace(Data(38), "'", "''") & "'"
                                    z2 = 0
                                    Do While Not gDatabase("_JOBTICKET_").Query(query)
                                        If amount > 0 And z2 < amount Then
                                            LogMessage(">>> WARNING: " & gDatabase("_JOBTICKET_").ErrorMessage & " (" & query & "), retrying...", LogMessageEnum.eWarning, True)
                                            z2 = z2 + 1
                                            System.Threading.Thread.Sleep(250)

                                            dbCloseHandle("_JOBTICKET_", True)
                                            If Not OpenTicketDatabase() Then LogMessage(">>> WARNING: Can't open database!" & gDatabase("_JOBTICKET_").ErrorMessage, LogMessageEnum.eWarning, True)
                                        Else
                                            LogMessage(">>> ERROR: " & gDatabase("_JOBTICKET_").ErrorMessage & " (" & query & ")", LogMessageEnum.eError, True)
                                            GoTo finishJobTicket
                                        End If
                                    Loop
                                Else
                                    'Remove ticket
                                    query = "DELETE FROM WEB_JOBS WHERE colID='" & Replace(Data(38), "'", "''") & "'"
                                    z2 = 0
                                    Do While Not gDatabase("_JOBTICKET_").Query(query)
                                        If amount > 0 And z2 < amount Then
                                            LogMessage(">>> WARNING: " & gDatabase("_JOBTICKET_").ErrorMessage & " (" & query & "), retrying...", LogMessageEnum.eWarning, True)
                                            z2 = z2 + 1
                                            System.Threading.Thread.Sleep(250)
                                            dbCloseHandle("_JOBTICKET_", True)
                                            If Not OpenTicketDatabase() Then LogMessage(">>> WARNING: Can't open database!" & gDatabase("_JOBTICKET_").ErrorMessage, LogMessageEnum.eWarning, True)
                                        Else
                                            LogMessage(">>> ERROR: " & gDatabase("_JOBTICKET_").ErrorMessage & " (" & query & ")", LogMessageEnum.eError, True)
                                            GoTo finishJobTicket
                                        End If
                                    Loop
                                End If
                                ' Logged only when the status update or delete succeeded, because
                                ' a final failure jumps past it.
                                LogMessage("-- Ticket [" & Data(1) & "] (" & Data(38) & ") closed", LogMessageEnum.eNormal, gAutoLog)
                            End If
                        Else
                            LogMessage(">>> ERROR: Ticket with id " & Data(38) & " does not exist!", LogMessageEnum.eError, True)
                        End If
                    Else
                        ' A failed SELECT uses the same limit as the other statements but retries
                        ' by jumping back to retryGetTicketData instead of through a Do loop.
                        If amount > 0 And z2 < amount Then
                            LogMessage(">>> WARNING: " & gDatabase("_JOBTICKET_").ErrorMessage & " (" & query & "), retrying...", LogMessageEnum.eWarning, True)
                            z2 = z2 + 1
                            System.Threading.Thread.Sleep(250)

                            dbCloseHandle("_JOBTICKET_", True)
                            If Not OpenTicketDatabase() Then LogMessage(">>> WARNING: Can't open database!" & gDatabase("_JOBTICKET_").ErrorMessage, LogMessageEnum.eWarning, True)
                            GoTo retryGetTicketData
                        Else
                            LogMessage(">>> ERROR: " & gDatabase("_JOBTICKET_").ErrorMessage & " (" & query & ")", LogMessageEnum.eError, True)
                            GoTo finishJobTicket
                        End If
                    End If
                    dbCloseHandle("_JOBTICKET_", True)
                Else
                    ' A failed first open is not retried; the method logs it and continues to
                    ' finishJobTicket.
                    LogMessage(">>> ERROR: Can't open database!" & gDatabase("_JOBTICKET_").ErrorMessage, LogMessageEnum.eError, True)
                End If
            End If
' The helper path, the database path and each GoTo after a final failure all end here, closing the
' _JOBTICKET_ handle and logging Done.
finishJobTicket:
            dbCloseHandle("_JOBTICKET_", True)
            LogMessage("-- Done", LogMessageEnum.eNormal, gAutoLog)

        Catch ex As Exception
            ' Errors are logged and not rethrown, so the caller gets no sign of failure beyond the
            ' log; an exception also skips the handle close at finishJobTicket.
            LogMessage(">>> ERROR in JobTicket: " & ex.Message, LogMessageEnum.eError, True)
        End Try
    End Sub

End Module
