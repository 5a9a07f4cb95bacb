' This form edits the settings of a job-ticket activity and also holds the routines that change
' the ticket file. On load it fills five variable combo boxes from the global and shared variable
' lists. It then restores every field from the positional array garrData. On OK it writes the same
' fields, in the same order, into gData, separated by MASTER_SEP_5. The Friend helpers read,
' overwrite, append and delete "name:value" lines in a plain-text ticket file; rewrites go through
' a ".tmp" sibling that is copied back over the original and then deleted.
Imports System.IO
Imports System.Text
Imports System.Text.RegularExpressions
Imports TalleTro.modCommonAll
Imports TalleTro.modManagerCommon
Imports TalleTro.modEncryption

Partial Public Class frmCommandJobTicket
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Any exception, such as garrData holding fewer than 44 entries or a bad close flag, is
    ''' swallowed; every control after the failing one keeps its designer default.
    ''' </summary>
    Private Sub frmCommandJobTicket_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Try
            ' Fill the variable lists from the global variables
            If gVariables IsNot Nothing Then
                ' Names are wrapped in angle brackets, the same form cmdOk stores. That is why the
                ' Contains checks further down can find a saved selection again.
                For Each var As clsVariable In gVariables
                    cmbReadVar1.Items.Add("<" & var.varName & ">")
                    cmbReadVar2.Items.Add("<" & var.varName & ">")
                    cmbReadVar3.Items.Add("<" & var.varName & ">")
                    cmbReadVar4.Items.Add("<" & var.varName & ">")
                    cmbReadVar5.Items.Add("<" & var.varName & ">")
                Next var
            End If
            ' Shared variables are appended after the globals, so a name present in both lists
            ' appears twice in each combo box.
            If gVariablesShared IsNot Nothing Then
                For Each var As clsVariable In gVariablesShared
                    cmbReadVar1.Items.Add("<" & var.varName & ">")
                    cmbReadVar2.Items.Add("<" & var.varName & ">")
                    cmbReadVar3.Items.Add("<" & var.varName & ">")
                    cmbReadVar4.Items.Add("<" & var.varName & ">")
                    cmbReadVar5.Items.Add("<" & var.varName & ">")
                Next var
            End If
            ' END

            If garrData(36) = "DATABASE" Then
                ' Only the exact text "DATABASE" selects database mode; an empty or any other
                ' value falls back to FILE.
                optDATABASE.Checked = True
            Else
                optFILE.Checked = True
            End If
            ' Jobticket
            If garrData(0) <> "" Then txtJobTicket.Text = garrData(0)
            ' Ticket-side variable names are assigned as free text. A saved target variable is
            ' restored only if it is still in the list, so a deleted variable leaves that combo
            ' empty.
            cmbReadTicketVar1.Text = garrData(1)
            ' Variable 1
            If garrData(2) <> "" AndAlso cmbReadVar1.Items.Contains(garrData(2)) Then cmbReadVar1.Text = garrData(2)

            ' Variable 2
            cmbReadJobticketVar2.Text = garrData(3)
            If garrData(4) <> "" AndAlso cmbReadVar2.Items.Contains(garrData(4)) Then cmbReadVar2.Text = garrData(4)

            ' Variable 3
            cmbReadJobticketVar3.Text = garrData(5)
            If garrData(6) <> "" AndAlso cmbReadVar3.Items.Contains(garrData(6)) Then cmbReadVar3.Text = garrData(6)

            ' Variable 4
            cmbReadJobticketVar4.Text = garrData(7)
            If garrData(8) <> "" AndAlso cmbReadVar4.Items.Contains(garrData(8)) Then cmbReadVar4.Text = garrData(8)

            ' Variable 5
            cmbReadJobticketVar5.Text = garrData(9)
            If garrData(10) <> "" AndAlso cmbReadVar5.Items.Contains(garrData(10)) Then cmbReadVar5.Text = garrData(10)
            ' END

            ' WRITE
            cmbWriteJobticketVar1.Text = garrData(11)
            txtWriteValue1.Text = garrData(12)
            cmbWriteJobticketVar2.Text = garrData(13)
            txtWriteValue2.Text = garrData(14)
            cmbWriteJobticketVar3.Text = garrData(15)
            txtWriteValue3.Text = garrData(16)
            cmbWriteJobticketVar4.Text = garrData(17)
            txtWriteValue4.Text = garrData(18)
            cmbWriteJobticketVar5.Text = garrData(19)
            txtWriteValue5.Text = garrData(20)
            ' END

            ' ADD
            txtAddVar1.Text = garrData(21)
            txtAddValue1.Text = garrData(22)
            txtAddVar2.Text = garrData(23)
            txtAddValue2.Text = garrData(24)
            txtAddVar3.Text = garrData(25)
            txtAddValue3.Text = garrData(26)
            txtAddVar4.Text = garrData(27)
            txtAddValue4.Text = garrData(28)
            txtAddVar5.Text = garrData(29)
            txtAddValue5.Text = garrData(30)
            ' END

            ' REMOVE
            cmbRemoveVar1.Text = garrData(31)
            cmbRemoveVar2.Text = garrData(32)
            cmbRemoveVar3.Text = garrData(33)
            cmbRemoveVar4.Text = garrData(34)
            cmbRemoveVar5.Text = garrData(35)
            ' END

            ' TICKET
            If garrData(37) <> "" Then txtTicketID.Text = garrData(37)
            ' The flag is stored as "1" or "0" by cmdOk, which CBool turns into True or False.
            ' Other non-boolean text throws and skips the remaining fields.
            If garrData(38) <> "" Then chkCloseTicket.Checked = CBool(garrData(38))
            If garrData(39) <> "" Then txtFeedback.Text = garrData(39)
            ' END

            ' WEBSERVER
            txtWEBfile.Text = garrData(40)
            txtWEBfileDescription.Text = garrData(41)
            txtWEBroot.Text = garrData(42)
            ' Retries is only overwritten when a value was saved, so an empty entry keeps the
            ' designer default.
            If garrData(43) <> "" Then txtRetries.Text = garrData(43)
            ' END

        Catch ex As Exception
        End Try
    End Sub

    ''' <summary>
    ''' The only validation is a non-empty ticket path. On failure the ErrorProvider marks the box
    ''' and the dialog stays open.
    ''' </summary>
    Private Sub cmdOk_Click(sender As Object, e As EventArgs) Handles cmdOk.Click
        If txtJobTicket.Text = "" Then
            ErrorProvider1.SetError(txtJobTicket, "Jobticket not configured!")
            Exit Sub
        Else
            ErrorProvider1.SetError(txtJobTicket, "")
        End If

        ' Build the data part of the activity command
        gData = txtJobTicket.Text & MASTER_SEP_5
        ' Field order must match the garrData indices used in Load, 0 to 43. For example, a path
        ' "t.txt" with every other field empty gives "t.txt" followed by 43 separators, since
        ' retries is also empty.
        gData = gData & cmbReadTicketVar1.Text & MASTER_SEP_5
        gData = gData & cmbReadVar1.Text & MASTER_SEP_5
        gData = gData & cmbReadJobticketVar2.Text & MASTER_SEP_5
        gData = gData & cmbReadVar2.Text & MASTER_SEP_5
        gData = gData & cmbReadJobticketVar3.Text & MASTER_SEP_5
        gData = gData & cmbReadVar3.Text & MASTER_SEP_5
        gData = gData & cmbReadJobticketVar4.Text & MASTER_SEP_5
        gData = gData & cmbReadVar4.Text & MASTER_SEP_5
        gData = gData & cmbReadJobticketVar5.Text & MASTER_SEP_5
        gData = gData & cmbReadVar5.Text & MASTER_SEP_5

        gData = gData & cmbWriteJobticketVar1.Text & MASTER_SEP_5
        gData = gData & txtWriteValue1.Text & MASTER_SEP_5
        gData = gData & cmbWriteJobticketVar2.Text & MASTER_SEP_5
        gData = gData & txtWriteValue2.Text & MASTER_SEP_5
        gData = gData & cmbWriteJobticketVar3.Text & MASTER_SEP_5
        gData = gData & txtWriteValue3.Text & MASTER_SEP_5
        gData = gData & cmbWriteJobticketVar4.Text & MASTER_SEP_5
        gData = gData & txtWriteValue4.Text & MASTER_SEP_5
        gData = gData & cmbWriteJobticketVar5.Text & MASTER_SEP_5
        gData = gData & txtWriteValue5.Text & MASTER_SEP_5

        gData = gData & txtAddVar1.Text & MASTER_SEP_5
        gData = gData & txtAddValue1.Text & MASTER_SEP_5
        gData = gData & txtAddVar2.Text & MASTER_SEP_5
        gData = gData & txtAddValue2.Text & MASTER_SEP_5
        gData = gData & txtAddVar3.Text & MASTER_SEP_5
        gData = gData & txtAddValue3.Text & MASTER_SEP_5
        gData = gData & txtAddVar4.Text & MASTER_SEP_5
        gData = gData & txtAddValue4.Text & MASTER_SEP_5
        gData = gData & txtAddVar5.Text & MASTER_SEP_5
        gData = gData & txtAddValue5.Text & MASTER_SEP_5

        gData = gData & cmbRemoveVar1.Text & MASTER_SEP_5
        gData = gData & cmbRemoveVar2.Text & MASTER_SEP_5
        gData = gData & cmbRemoveVar3.Text & MASTER_SEP_5
        gData = gData & cmbRemoveVar4.Text & MASTER_SEP_5
        gData = gData & cmbRemoveVar5.Text & MASTER_SEP_5

        ' The mode goes at index 36, after the 35 read, write, add and remove fields, matching the
        ' check in Load.
        If optFILE.Checked Then
            gData = gData & "FILE" & MASTER_SEP_5

        Else
            gData = gData & "DATABASE" & MASTER_SEP_5
        End If

        gData = gData & txtTicketID.Text & MASTER_SEP_5
        ' The checkbox is stored as "1" or "0" so that CBool in Load can turn it back into a
        ' Boolean.
        If chkCloseTicket.Checked Then
            gData = gData & "1" & MASTER_SEP_5
        Else
            gData = gData & "0" & MASTER_SEP_5
        End If
        gData = gData & txtFeedback.Text & MASTER_SEP_5

        gData = gData & txtWEBfile.Text & MASTER_SEP_5
        gData = gData & txtWEBfileDescription.Text & MASTER_SEP_5
        gData = gData & txtWEBroot.Text & MASTER_SEP_5

        ' The last field gets no trailing separator, so splitting gData yields exactly 44 entries.
        gData = gData & txtRetries.Text


        ' Setting DialogResult closes the modal form; gData is only rebuilt on this path, not on
        ' Cancel.
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
    End Sub

    Private Sub cmdCancel_Click(sender As Object, e As EventArgs) Handles cmdCancel.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
    End Sub

    ''' <summary>
    ''' Returns the text after the first line that starts with VarName and a colon. For example,
    ''' "Copies:3" with VarName "Copies" gives "3", and "Copies: 3" gives " 3" because nothing is
    ''' trimmed. The match is case-sensitive, and "CopiesX:1" does not match. A missing file, no
    ''' match or an error all return "".
    ''' </summary>
    Friend Function GetTicketVariable(ByVal JobticketFile As String, ByVal VarName As String, Optional ByVal bInteractive As Boolean = False) As String
        Try
            If FileExists(JobticketFile) Then
                Dim sLine As String
                Using sr As New StreamReader(JobticketFile, System.Text.Encoding.Default)
                    Do While sr.EndOfStream = False
                        sLine = sr.ReadLine()
                        ' VarName is matched as literal text anchored at the line start. The
                        ' first line that matches wins.
                        If Regex.IsMatch(sLine, "^" & Regex.Escape(VarName) & ":") Then
                            sr.Close()
                            Return Regex.Replace(sLine, "(^" & Regex.Escape(VarName) & ":)(.*)", "$2")
                        End If
                    Loop
                End Using
            End If

            Return ""
        Catch ex As Exception
            ' Log the error
            If Not bInteractive Then LogMessage(">>> ERROR in GetTicketVariable: " & ex.Message, LogMessageEnum.eError, True)
            Return ""
        End Try
    End Function

    ''' <summary>
    ''' Every matching line is replaced, not just the first. Blank and whitespace-only lines are
    ''' dropped as a side effect. If no line matches, the value is not added and the file is only
    ''' compacted.
    ''' </summary>
    Friend Sub TicketWriteValue(ByVal JobticketFile As String, ByVal VarName As String, ByVal VarValue As String, Optional ByVal bInteractive As Boolean = False)
        Try
            If FileExists(JobticketFile) Then
                Dim JobticketFileTemp As String = JobticketFile & ".tmp"
                Dim sLine As String
                Using sr As New StreamReader(JobticketFile, System.Text.Encoding.Default)
                    Using sw As New StreamWriter(JobticketFileTemp, False, System.Text.Encoding.Default)
                        Do While sr.EndOfStream = False
                            sLine = sr.ReadLine()
                            If sLine.Trim <> "" Then
                                If Regex.IsMatch(sLine, "^" & Regex.Escape(VarName) & ":") Then
                                    sw.WriteLine(VarName & ":" & VarValue)
                                    If Not bInteractive Then LogMessage("WRITE -> " & VarName & " = " & VarValue, LogMessageEnum.eNormal, gAutoLog)
                                Else
                                    sw.WriteLine(sLine)
                                End If
                            End If
                        Loop
                    End Using
                End Using
                ' The original is replaced only after both streams are closed, so a failure while
                ' reading leaves the ticket untouched and goes to the Catch.
                _FileCopy(JobticketFileTemp, JobticketFile, True)
                IO.File.Delete(JobticketFileTemp)
            End If
        Catch ex As Exception
            ' Log the error
            If Not bInteractive Then LogMessage(">>> ERROR in TicketWriteValue: " & ex.Message, LogMessageEnum.eError, True)
        End Try
    End Sub

    ''' <summary>
    ''' Adds nothing if any line already starts with "VarName:"; in that case a warning is logged
    ''' and the file is left as it was.
    ''' </summary>
    Friend Sub TicketAddValue(ByVal JobticketFile As String, ByVal VarName As String, ByVal VarValue As String, Optional ByVal bInteractive As Boolean = False)
        Try
            If FileExists(JobticketFile) Then

                ' FIRST READ THE FILE TO SEE IF VARIABLE IS ALREADY THERE
                Using sr As New StreamReader(JobticketFile, System.Text.Encoding.Default)
                    Dim sLine As String
                    Do While sr.EndOfStream = False
                        sLine = sr.ReadLine()
                        If Regex.IsMatch(sLine, "^" & Regex.Escape(VarName) & ":") Then
                            If Not bInteractive Then LogMessage(">>> WARNING: Jobticket already contains variable [" & VarName & "]", LogMessageEnum.eWarning, gAutoLog)
                            sr.Close()
                            Exit Sub
                        End If
                    Loop
                End Using

                Using sw As New StreamWriter(JobticketFile, True, System.Text.Encoding.Default)
                    ' The leading vbCrLf makes sure the new entry starts on its own line even if
                    ' the file lacks a final newline. The blank line this can leave is removed by
                    ' RemoveEmptyLines straight after.
                    sw.WriteLine(vbCrLf & VarName & ":" & VarValue)
                    If Not bInteractive Then LogMessage("ADD -> " & VarName & " = " & VarValue, LogMessageEnum.eNormal, gAutoLog)
                End Using
                RemoveEmptyLines(JobticketFile, bInteractive)
            End If
        Catch ex As Exception
            ' Log the error
            If Not bInteractive Then LogMessage(">>> ERROR in TicketAddValue: " & ex.Message, LogMessageEnum.eError, True)
        End Try
    End Sub

    ''' <summary>
    ''' All lines for VarName are removed, and blank lines are compacted away in the same pass. A
    ''' missing variable gives a rewritten file with no log entry.
    ''' </summary>
    Friend Sub TicketRemoveValue(ByVal JobticketFile As String, ByVal VarName As String, Optional ByVal bInteractive As Boolean = False)
        Try
            If FileExists(JobticketFile) Then
                Dim JobticketFileTemp As String = JobticketFile & ".tmp"
                Dim sLine As String
                Using sr As New StreamReader(JobticketFile, System.Text.Encoding.Default)
                    Using sw As New StreamWriter(JobticketFileTemp, False, System.Text.Encoding.Default)
                        Do While sr.EndOfStream = False
                            sLine = sr.ReadLine()
                            If sLine.Trim <> "" Then
                                If Regex.IsMatch(sLine, "^" & Regex.Escape(VarName) & ":") Then
                                    ' The matching line is skipped, which deletes the variable
                                    If Not bInteractive Then LogMessage("REMOVE -> " & VarName, LogMessageEnum.eNormal, gAutoLog)
                                Else
                                    sw.WriteLine(sLine)
                                End If
                            End If

                        Loop
                    End Using
                End Using
                _FileCopy(JobticketFileTemp, JobticketFile, True)
                IO.File.Delete(JobticketFileTemp)
            End If
        Catch ex As Exception
            ' Log the error
            If Not bInteractive Then LogMessage(">>> ERROR in TicketRemoveValue: " & ex.Message, LogMessageEnum.eError, True)
        End Try
    End Sub

    ''' <summary>
    ''' Lines containing only whitespace count as empty. The file uses the same temp-copy-back cycle
    ''' as the write and remove helpers, and errors are logged under this method's own name.
    ''' </summary>
    Private Sub RemoveEmptyLines(ByVal JobticketFile As String, ByVal bInteractive As Boolean)
        Try
            If FileExists(JobticketFile) Then
                Dim JobticketFileTemp As String = JobticketFile & ".tmp"
                Dim sLine As String
                Using sr As New StreamReader(JobticketFile, System.Text.Encoding.Default)
                    Using sw As New StreamWriter(JobticketFileTemp, False, System.Text.Encoding.Default)
                        Do While sr.EndOfStream = False
                            sLine = sr.ReadLine()
                            If sLine.Trim <> "" Then
                                sw.WriteLine(sLine)
                            End If
                        Loop
                    End Using
                End Using
                _FileCopy(JobticketFileTemp, JobticketFile, True)
                IO.File.Delete(JobticketFileTemp)
            End If
        Catch ex As Exception
            ' Log the error
            If Not bInteractive Then LogMessage(">>> ERROR in RemoveEmptyLines: " & ex.Message, LogMessageEnum.eError, True)
        End Try
    End Sub

End Class
