''' <summary>
''' Imports an SIE accounting text file into a flat table of transactions. RunSIEimport logs the
''' request and passes both Type-4 options to Process_Type4. Process_Type4 makes several read passes
''' over the file named in Data(1): it finds the highest dimension number, builds the DataTable
''' columns from it, loads #KONTO names and #KTYP types into a keyed collection, and turns each
''' #TRANS line inside a #VER block into one row that also carries the current company values. From
''' the #TRANS passes on, every line goes through PrepareLine, which turns spaces outside quotes and
''' braces into tabs so fields can be split on tab. The finished table can be written as delimited
''' text to a variable or a file, or handed to gRecordData.
''' </summary>
Module modSIEimport

    ''' <summary>
    ''' Only "Type-4" and "Type-4 Alternative DIM" in Data(2) do any work; any other value just logs
    ''' the start lines and "-- Done". Process_Type4 catches its own errors, so a failed import
    ''' still reaches "-- Done" here.
    ''' </summary>
    Friend Sub RunSIEimport(Data() As String, DataOrg() As String)
        Try
            LogMessage("-- Importing SIE file [" & Data(1) & "] ...", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0).Item("AutoLog")))
            LogMessage(" • option: " & Data(2), LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0).Item("AutoLog")))
            LogMessage(" • processing ...", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0).Item("AutoLog")))

            Select Case Data(2)
                Case "Type-4", "Type-4 Alternative DIM"
                    ' Both options run the same routine; Process_Type4 reads Data(2) again only
                    ' where it infers the highest dimension from #TRANS lines.
                    Process_Type4(Data, DataOrg)
            End Select

            LogMessage("-- Done", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0).Item("AutoLog")))
        Catch ex As Exception
            LogMessage(">>> ERROR in " & gCommandName & ": " & ex.Message, LogMessageEnum.eError, True)
        End Try
    End Sub

    ''' <summary>
    ''' The passes share state. intMaxDIM fixes both the DIMn columns and the size of each row's
    ''' dimension array. lisKonto is filled by the #KONTO pass, updated in place by the #KTYP pass
    ''' and read by the #TRANS pass. strStep is set before each phase and strLine keeps the last
    ''' line read, so the final error log points to both the phase and the place in the file.
    ''' </summary>
    Private Sub Process_Type4(Data() As String, DataOrg() As String)

        Dim strLine As String = ""
        Dim strStep As String = "1"
        Dim strFNR As String = ""
        Dim strORGNR As String = ""
        Dim strIFNAMN As String = ""
        Dim intMaxDIM As Integer = 0
        Dim intVERRecords As Integer = 0
        ' Set when any #TRANS account has no #KONTO entry, so the warning is logged once after the
        ' pass instead of once per row.
        Dim blnKontoMissing As Boolean = False
        Dim dcl As DataColumn

        Try

            ' 1. first determine the highest #DIM
            Using sr As New IO.StreamReader(Data(1), System.Text.Encoding.Default)
                Do While sr.EndOfStream = False
                    strLine = sr.ReadLine

                    ' check line: looking for "#DIM"
                    If strLine.StartsWith("#DIM") Then
                        ' #DIM lines are read raw, without PrepareLine; the regex keeps the second
                        ' whitespace-separated token, so a line such as #DIM 6 "Project" gives 6.
                        ' A token that is not a number makes Integer.Parse throw, which ends the
                        ' import in the outer Catch at step 1.
                        If Integer.Parse(System.Text.RegularExpressions.Regex.Replace(strLine, "#DIM([ \t]+)([^ \t]+).+", "$2")) > intMaxDIM Then
                            intMaxDIM = Integer.Parse(System.Text.RegularExpressions.Regex.Replace(strLine, "#DIM([ \t]+)([^ \t]+).+", "$2"))
                        End If
                    End If
                Loop
            End Using

            strStep = "2"
            ' Fallback for files without #DIM lines: the highest dimension is inferred from the
            ' object lists of the #TRANS lines, in a way that depends on the option.
            If intMaxDIM = 0 Then

                ' special code to determine the highest DIM if there is no #DIM in the file, which happens very often
                Using sr As New IO.StreamReader(Data(1), System.Text.Encoding.Default)
                    Do While sr.EndOfStream = False
                        ' check line: looking for "#TRANS"
                        strLine = PrepareLine(sr.ReadLine)
                        ' Trim is needed because #TRANS lines inside a voucher block may be
                        ' indented, and PrepareLine turns that indent into a tab.
                        If strLine.Trim.StartsWith("#TRANS") Then
                            ' Drops one leading tab, so that after splitting on tabs the keyword
                            ' is element 0, the account element 1 and the braced object list
                            ' element 2.
                            If System.Text.RegularExpressions.Regex.IsMatch(strLine, "^\t| *(.+)") Then
                                strLine = System.Text.RegularExpressions.Regex.Replace(strLine, "^\t| *(.+)", "$1")
                            End If
                            Dim strData() As String = strLine.Split(vbTab)
                            ' ReDim Preserve pads the array to nine elements, so a short line
                            ' yields Nothing at the higher indexes instead of an index error.
                            ReDim Preserve strData(8)
                            Dim strDimstring As String = strData(2)
                            If strDimstring <> "" Then strDimstring = strDimstring.Trim(""""c)

                            ' Strips the braces and splits on single spaces into alternating
                            ' dimension numbers and object values; PrepareLine restored those
                            ' spaces, so {1 "100" 6 "P1"} gives the four entries 1, "100", 6,
                            ' "P1".
                            Dim arrDIM As String() = Split(System.Text.RegularExpressions.Regex.Replace(strDimstring, "\{(.*)\}", "$1").Trim, " ", -1, CompareMethod.Text)

                            Select Case Data(2)
                                Case "Type-4"
                                    ' Type-4 counts pairs: the four entries above give 2, so only
                                    ' DIM1 and DIM2 are created. An odd count such as 3 gives 1.5,
                                    ' which CInt rounds to 2.
                                    If arrDIM.Count / 2 > intMaxDIM Then
                                        intMaxDIM = CInt(arrDIM.Count / 2)
                                    End If
                                Case "Type-4 Alternative DIM"
                                    ' The alternative option uses the dimension numbers themselves
                                    ' (entries 0, 2, 4 …), so the same list gives 6. Any entry
                                    ' that throws while being read is ignored by the inner Catch.
                                    For i = 0 To arrDIM.Count Step 2
                                        Try
                                            If Integer.Parse(arrDIM(i).Trim(""""c)) > intMaxDIM Then
                                                intMaxDIM = Integer.Parse(arrDIM(i).Trim(""""c))
                                            End If
                                        Catch ex As Exception
                                            ' ignore error
                                        End Try
                                    Next
                            End Select

                        End If
                    Loop
                End Using
            End If
            LogMessage(" • highest DIM is " & intMaxDIM.ToString, LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0).Item("AutoLog")))

            strStep = "3"
            ' 2. create datatable and columns
            Dim dt As New DataTable

            ' Fixed columns come first, then DIM1 to DIMn for n = intMaxDIM (none when it is 0),
            ' then the transaction columns. The text output in step 6 writes fields in this same
            ' order, so the two lists must change together. Every column is a string; no value is
            ' converted.
            dt.Columns.Add(New DataColumn("FNR", System.Type.GetType("System.String")))
            dt.Columns.Add(New DataColumn("ORGNR", System.Type.GetType("System.String")))
            dt.Columns.Add(New DataColumn("FNAMN", System.Type.GetType("System.String")))
            dt.Columns.Add(New DataColumn("KONTONR", System.Type.GetType("System.String")))
            dt.Columns.Add(New DataColumn("KONTONAMN", System.Type.GetType("System.String")))
            dt.Columns.Add(New DataColumn("KTYP", System.Type.GetType("System.String")))
            dt.Columns.Add(New DataColumn("SERIES", System.Type.GetType("System.String")))
            dt.Columns.Add(New DataColumn("VERNO", System.Type.GetType("System.String")))
            dt.Columns.Add(New DataColumn("VERDATE", System.Type.GetType("System.String")))
            dt.Columns.Add(New DataColumn("VERTEXT", System.Type.GetType("System.String")))
            dt.Columns.Add(New DataColumn("REGDATE", System.Type.GetType("System.String")))
            dt.Columns.Add(New DataColumn("REGSIGN", System.Type.GetType("System.String")))
            For i = 1 To intMaxDIM
                dt.Columns.Add(New DataColumn("DIM" & i.ToString, System.Type.GetType("System.String")))
            Next
            dt.Columns.Add(New DataColumn("AMOUNT", System.Type.GetType("System.String")))
            dt.Columns.Add(New DataColumn("TRANSDATE", System.Type.GetType("System.String")))
            dt.Columns.Add(New DataColumn("TRANSTEXT", System.Type.GetType("System.String")))
            dt.Columns.Add(New DataColumn("QUANTITY", System.Type.GetType("System.String")))
            dt.Columns.Add(New DataColumn("TRANSSIGN", System.Type.GetType("System.String")))

            ' 3. load all #KONTO into memory
            Dim lisKonto As New Collection

            Using sr As New IO.StreamReader(Data(1), System.Text.Encoding.Default)
                Do While sr.EndOfStream = False
                    strLine = PrepareLine(sr.ReadLine)

                    If strLine.StartsWith("#KONTO") Then
                        Dim objKonto As New clsKONTO

                        ' After PrepareLine the fields are tab separated. For #KONTO, tab, 1910,
                        ' tab, "Cash", group 2 of this regex gives 1910 and group 3 of the next
                        ' gives Cash, with spaces inside the quotes kept.
                        objKonto.nr = System.Text.RegularExpressions.Regex.Replace(strLine, "^\#KONTO([\t ]+)([^\t ]+)(\t| )*""(.*)""", "$2")
                        If objKonto.nr <> "" Then objKonto.nr = objKonto.nr.Trim(""""c)

                        objKonto.name = System.Text.RegularExpressions.Regex.Replace(strLine, "^\#KONTO([\t ]+)([^\t, ]+)[\t, ]*""(.*)""", "$3")
                        If objKonto.name <> "" Then objKonto.name = objKonto.name.Trim(""""c)

                        ' Keyed by "K" plus the account number so the #TRANS pass can look an
                        ' account up directly. A second #KONTO with the same number makes
                        ' Collection.Add throw, which aborts the import in the outer Catch, logged
                        ' as step 3.
                        lisKonto.Add(objKonto, "K" & objKonto.nr)
                    End If
                Loop
            End Using
            LogMessage(" • " & lisKonto.Count.ToString & " #KONTO records loaded", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0).Item("AutoLog")))

            strStep = "4"
            Using sr As New IO.StreamReader(Data(1), System.Text.Encoding.Default)
                Do While sr.EndOfStream = False
                    strLine = PrepareLine(sr.ReadLine)

                    If strLine.StartsWith("#KTYP") Then
                        For Each objKonto As clsKONTO In lisKonto
                            ' A linear search sets ktype on the first account whose number equals
                            ' group 2. clsKONTO is a class, so setting the loop variable's field
                            ' changes the object held in the collection. A #KTYP for a number
                            ' without a #KONTO line changes nothing.
                            If objKonto.nr = System.Text.RegularExpressions.Regex.Replace(strLine, "^\#KTYP([\t ]+)(.+)([\t, ])+(.+)", "$2") Then
                                objKonto.ktype = System.Text.RegularExpressions.Regex.Replace(strLine, "^\#KTYP([\t ]+)(.+)([\t, ])+(.+)", "$4")
                                If objKonto.ktype = "" Then Exit For
                                objKonto.ktype = objKonto.ktype.Trim(""""c)
                                Exit For
                            End If
                        Next
                    End If
                Loop
            End Using

            strStep = "5"
            ' 4. read all #TRANS and save to memory
            Using sr As New IO.StreamReader(Data(1), System.Text.Encoding.Default)
                ' The first line is read ahead of the loop because the loop always works on a line
                ' it has already read. An empty first line skips the whole pass and leaves the
                ' table without rows.
                strLine = PrepareLine(sr.ReadLine)
                If strLine <> "" Then

                    Do While sr.EndOfStream = False

                        ' Decides whether the bottom of the loop reads a fresh line. It is cleared
                        ' when the line after a #VER header is not #TRANS, so that already-read
                        ' line is examined as the next record instead of being skipped.
                        Dim blnReadLine As Boolean = True

                        ' #FNR, #ORGNR and #FNAMN only update values that are copied into every
                        ' later row, so each one applies to all vouchers after it until the same
                        ' record appears again.
                        If strLine.StartsWith("#FNR") Then
                            strFNR = System.Text.RegularExpressions.Regex.Replace(strLine, "^\#FNR([\t ]+)(.+)", "$2").Trim(""""c)
                            If strFNR <> "" Then strFNR = strFNR.Trim(""""c)

                        ElseIf strLine.StartsWith("#ORGNR") Then
                            strORGNR = System.Text.RegularExpressions.Regex.Replace(strLine, "^\#ORGNR([\t ]+)(.+)", "$2").Trim(""""c)
                            If strORGNR <> "" Then strORGNR = strORGNR.Trim(""""c)

                        ElseIf strLine.StartsWith("#FNAMN") Then
                            strIFNAMN = System.Text.RegularExpressions.Regex.Replace(strLine, "^\#FNAMN([\t ]+)(.+)", "$2").Trim(""""c)
                            If strIFNAMN <> "" Then strIFNAMN = strIFNAMN.Trim(""""c)

                        ElseIf strLine.StartsWith("#VER") Then
                            intVERRecords += 1

                            ' Series, number, date, text, registration date and sign sit at
                            ' indexes 1 to 6. Padding to eight elements turns missing trailing
                            ' fields into Nothing, which VB compares equal to "", so the trims are
                            ' skipped for them.
                            Dim strData() As String = strLine.Split(vbTab)
                            ReDim Preserve strData(7)

                            Dim strVERseries As String = strData(1)
                            If strVERseries <> "" Then strVERseries = strVERseries.Trim(""""c)
                            Dim strVERno As String = strData(2)
                            If strVERno <> "" Then strVERno = strVERno.Trim(""""c)
                            Dim strVERdate As String = strData(3)
                            If strVERdate <> "" Then strVERdate = strVERdate.Trim(""""c)
                            Dim strVERText As String = ""
                            If strData(4) <> "" Then
                                ' Removes one outer pair of quotes; the Trim below then removes
                                ' any further quote characters at either end.
                                strVERText = System.Text.RegularExpressions.Regex.Replace(strData(4), "^""(.*)""$", "$1")
                            End If
                            If strVERText <> "" Then strVERText = strVERText.Trim(""""c)
                            Dim strREGdate As String = strData(5)
                            If strREGdate <> "" Then strREGdate = strREGdate.Trim(""""c)
                            Dim strREGsign As String = strData(6)
                            If strREGsign <> "" Then strREGsign = strREGsign.Trim(""""c)

                            ' Discards the line right after the #VER header, taken to be the
                            ' opening "{" of the voucher block, so the next read should be its
                            ' first #TRANS.
                            sr.ReadLine()

                            ' read #TRANS
                            strLine = PrepareLine(sr.ReadLine)
                            ' When this line is not #TRANS, it is kept through blnReadLine for the
                            ' outer loop instead of being read past.
                            If strLine.Trim.ToString.StartsWith("#TRANS") Then
                                ' Every line up to the one starting with } is read, and only
                                ' #TRANS lines become rows.
                                Do Until strLine.Trim.StartsWith("}") OrElse (strLine = "" AndAlso sr.EndOfStream)
                                    ' A fresh array for each line, indexed directly by dimension
                                    ' number from 0 to intMaxDIM, so dimensions that the line does
                                    ' not list stay unset.
                                    Dim arrDIM(intMaxDIM) As String

                                    ' The same leading-tab strip as in the dimension pass, so the
                                    ' field indexes below match.
                                    If System.Text.RegularExpressions.Regex.IsMatch(strLine, "^\t| *(.+)") Then
                                        strLine = System.Text.RegularExpressions.Regex.Replace(strLine, "^\t| *(.+)", "$1")
                                    End If
                                    Dim strData2() As String = strLine.Split(vbTab)
                                    ReDim Preserve strData2(8)

                                    Dim strKONTONR As String = strData2(1)
                                    If strKONTONR <> "" Then strKONTONR = strKONTONR.Trim(""""c)
                                    Dim strDimstring As String = strData2(2)
                                    If strDimstring <> "" Then strDimstring = strDimstring.Trim(""""c)
                                    Dim strAmount As String = strData2(3)
                                    If strAmount <> "" Then strAmount = strAmount.Trim(""""c)
                                    Dim strTransdate As String = strData2(4)
                                    If strTransdate <> "" Then strTransdate = strTransdate.Trim(""""c)
                                    Dim strTranstext As String = strData2(5)
                                    If strTranstext <> "" Then strTranstext = strTranstext.Trim(""""c)
                                    Dim strQuantity As String = strData2(6)
                                    If strQuantity <> "" Then strQuantity = strQuantity.Trim(""""c)
                                    Dim strTranssign As String = strData2(7)
                                    If strTranssign <> "" Then strTranssign = strTranssign.Trim(""""c)

                                    ' A #TRANS without its own date takes the #VER date.
                                    If strTransdate = "" Then strTransdate = strVERdate
                                    If strTransdate <> "" Then strTransdate = strTransdate.Trim(""""c)

                                    Dim row As DataRow

                                    row = dt.NewRow()

                                    row.Item("FNR") = strFNR
                                    row.Item("ORGNR") = strORGNR
                                    row.Item("FNAMN") = strIFNAMN
                                    row.Item("KONTONR") = strKONTONR

                                    ' lisKonto is a collection, get name using the #KONTO number
                                    Try
                                        Try
                                            ' A missing key makes the Collection indexer throw.
                                            ' The inner Catch blanks the name and type and sets
                                            ' the warning flag, so the row is still kept.
                                            row.Item("KONTONAMN") = CType(lisKonto("K" & strKONTONR), clsKONTO).name
                                            row.Item("KTYP") = CType(lisKonto("K" & strKONTONR), clsKONTO).ktype
                                        Catch ex As Exception
                                            row.Item("KONTONAMN") = ""
                                            row.Item("KTYP") = ""
                                            blnKontoMissing = True
                                        End Try

                                        row.Item("SERIES") = strVERseries
                                        row.Item("VERNO") = strVERno
                                        row.Item("VERDATE") = strVERdate
                                        row.Item("VERTEXT") = strVERText
                                        row.Item("REGDATE") = strREGdate
                                        row.Item("REGSIGN") = strREGsign

                                        If System.Text.RegularExpressions.Regex.Replace(strDimstring, "\{(.*)\}", "$1").Trim <> "" Then
                                            Dim arrDIMdata As String() = Split(System.Text.RegularExpressions.Regex.Replace(strDimstring, "\{(.*)\}", "$1").Trim, " ", -1, CompareMethod.Text)

                                            For i = 0 To arrDIMdata.Count - 1 Step 2
                                                ' Entries are used two at a time: {1 "100" 6 "P1"}
                                                ' stores 100 in arrDIM(1) and P1 in arrDIM(6). A
                                                ' dimension number above intMaxDIM, or an odd number
                                                ' of entries, throws here. The enclosing Catch then
                                                ' logs the error and the line, and the row is never
                                                ' added.
                                                arrDIM(Integer.Parse(arrDIMdata(i).Replace("""", ""))) = arrDIMdata(i + 1).Replace("""", "")
                                            Next
                                        End If
                                        If intMaxDIM > 0 Then
                                            For i = 1 To intMaxDIM
                                                If arrDIM(i) <> "" Then arrDIM(i) = arrDIM(i).Trim(""""c)
                                                row.Item("DIM" & i.ToString) = arrDIM(i)
                                            Next
                                        End If

                                        row.Item("AMOUNT") = strAmount
                                        row.Item("TRANSDATE") = strTransdate
                                        row.Item("TRANSTEXT") = strTranstext
                                        row.Item("QUANTITY") = strQuantity
                                        row.Item("TRANSSIGN") = strTranssign

                                        ' Only #TRANS lines become rows; other lines inside the
                                        ' block are parsed the same way but dropped.
                                        If strLine.Trim.StartsWith("#TRANS") Then dt.Rows.Add(row)

                                    Catch ex As Exception
                                        LogMessage(">>> ERROR: " & ex.Message, LogMessageEnum.eError, True)
                                        If strLine.Trim <> "" Then LogMessage(">>> ERROR: line: " & strLine, LogMessageEnum.eError, True)
                                    End Try

                                    ' read next line (should be after the }
                                    strLine = PrepareLine(sr.ReadLine)
                                Loop
                            Else
                                blnReadLine = False
                            End If
                        End If

                        ' Runs for every record except the case above where the next line was
                        ' already read.
                        If blnReadLine Then strLine = PrepareLine(sr.ReadLine)
                    Loop
                End If
            End Using
            LogMessage(" • " & intVERRecords.ToString & " #VER records processed", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0).Item("AutoLog")))
            If blnKontoMissing Then LogMessage(">>> WARNING: there are accountnumbers for which there is no #KONTO record!", LogMessageEnum.eWarning, True)

            strStep = "6"
            ' 5. write data in datatable to a text file or to a variable
            If Data(3) = "1" Or Data(5) = "1" Then
                Dim intRow As Integer = 1

                LogMessage(" • processing " & dt.Rows.Count.ToString & " records ...", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0).Item("AutoLog")))

                ' An existing file is deleted first because each line below is appended to it.
                If Data(5) = "1" AndAlso FileExists(Data(6)) Then IO.File.Delete(Data(6))

                Dim strLineHeader As String = ""
                Dim strLineData As String = ""

                ' fill the headerline
                For Each dcl In dt.Columns
                    strLineHeader &= dcl.ColumnName & Data(9)
                Next
                ' Each name was followed by the delimiter, so cutting off the last one leaves,
                ' with ";", FNR;ORGNR;…;TRANSSIGN.
                strLineHeader = strLineHeader.Substring(0, strLineHeader.Length - Data(9).Length)

                If Data(3) = "1" Then strLineData = strLineHeader & vbCrLf
                If Data(5) = "1" Then IO.File.AppendAllLines(Data(6), New String() {strLineHeader}, Text.Encoding.Default)

                For Each rec As DataRow In dt.Rows
                    ' strLineHeader is reused to hold each data line; the field order here must
                    ' match the column order built in step 3.
                    strLineHeader = rec.Item("FNR").ToString & Data(9) &
                                            rec.Item("ORGNR").ToString & Data(9) &
                                            rec.Item("FNAMN").ToString & Data(9) &
                                            rec.Item("KONTONR").ToString & Data(9) &
                                            rec.Item("KONTONAMN").ToString & Data(9) &
                                            rec.Item("KTYP").ToString & Data(9) &
                                            rec.Item("SERIES").ToString & Data(9) &
                                            rec.Item("VERNO").ToString & Data(9) &
                                            rec.Item("VERDATE").ToString & Data(9) &
                                            rec.Item("VERTEXT").ToString & Data(9) &
                                            rec.Item("REGDATE").ToString & Data(9) &
                                            rec.Item("REGSIGN").ToString & Data(9)
                    For i = 1 To intMaxDIM
                        strLineHeader &= rec.Item("DIM" & i.ToString).ToString & Data(9)
                    Next
                    strLineHeader &= rec.Item("AMOUNT").ToString & Data(9) &
                                            rec.Item("TRANSDATE").ToString & Data(9) &
                                            rec.Item("TRANSTEXT").ToString & Data(9) &
                                            rec.Item("QUANTITY").ToString & Data(9) &
                                            rec.Item("TRANSSIGN").ToString

                    If Data(3) = "1" Then strLineData &= strLineHeader & vbCrLf
                    If Data(5) = "1" Then IO.File.AppendAllLines(Data(6), New String() {strLineHeader}, Text.Encoding.Default)

                    ' Logs progress every 1000 rows; intRow starts at 1, so the total logged
                    ' afterwards is intRow − 1.
                    If intRow Mod 1000 = 0 Then
                        LogMessage("..." & intRow.ToString() & " records processed", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0).Item("AutoLog")))
                    End If
                    intRow += 1
                Next

                LogMessage(" > " & (intRow - 1).ToString() & " records processed", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0).Item("AutoLog")))

                If Data(3) = "1" Then
                    ' The variable name is taken from DataOrg(4), not from Data(4).
                    Save2Variable(DataOrg(4), strLineData)
                    LogMessage(" • data saved to variable " & DataOrg(4) & " (" & strLineData.Length.ToString & " bytes)", LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0).Item("AutoLog")))
                End If
                If Data(5) = "1" Then
                    LogMessage(" • data saved to file " & Data(6), LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0).Item("AutoLog")))
                End If
            End If

            ' 6. Save data to DataRecord
            If Data(7) = "1" Then
                ' The table itself is assigned, and PostRecordData is set with Data(8) as both the
                ' record name and the table name.
                gRecordData = dt

                gSettingsRuntime.Rows(0).Item("PostRecordData") = True
                gSettingsRuntime.Rows(0).Item("RecordDataName") = Data(8)
                gSettingsRuntime.Rows(0).Item("RecordDataTablename") = Data(8)

                LogMessage(" • " & gRecordData.Rows.Count.ToString & " records saved to recordset " & Data(8), LogMessageEnum.eNormal, CBool(gSettingsRuntime.Rows(0).Item("AutoLog")))
            End If

            dt.Dispose()
        Catch ex As Exception
            ' strStep names the phase that failed, and strLine holds the last line read in it.
            LogMessage(">>> ERROR in Process_Type4 [" & strStep & "]: " & ex.Message, LogMessageEnum.eError, True)
            If strLine.Trim <> "" Then LogMessage("LINE:" & strLine, LogMessageEnum.eError, True)
        End Try

    End Sub

    ''' <summary>
    ''' Turns a record line into tab-separated fields while keeping the spaces inside double quotes
    ''' and inside braces. Such spaces are masked as [spc], runs of other spaces are collapsed, each
    ''' remaining space becomes a tab, and the masks become spaces again. For example, #TRANS 1910
    ''' {1 "A B"} 100.00 comes back as #TRANS, 1910, {1 "A B"} and 100.00 separated by tabs. Empty
    ''' or Nothing input gives "". On an exception the message is logged and also returned in place
    ''' of the line.
    ''' </summary>
    Private Function PrepareLine(strLine As String) As String

        Try
            If strLine <> "" Then
                ' in de regel komen nog "vreemde situaties" voor
                ' bv tekst tussen dubbele apostrophes, zoals in
                Dim strBuf As String = ""

                ' ervoor zorgen dat alle jfr delimiters tab zijn
                ' eerst door de hele string heen om de gedeeltes tussen haakjes geen delimiter meer te laten zijn ...
                Dim strBufLine As String = ""
                ' At each opening quote the loop collects up to the next quote and moves i to it,
                ' so the quoted text is copied once with its spaces masked. Without a closing
                ' quote, the opening quote is not copied and scanning goes on from the next
                ' character.
                For i = 0 To strLine.Length - 1
                    If strLine.Substring(i, 1) = """" Then
                        Dim strData As String = ""
                        For j = i + 1 To strLine.Length - 1
                            If strLine.Substring(j, 1) = """" Then
                                ' vervang spaties tussen haakjes tijdelijk door [spc]
                                strBufLine &= """" & System.Text.RegularExpressions.Regex.Replace(strData, " ", "[spc]") & """"
                                i = j
                                Exit For
                            Else
                                strData &= strLine.Substring(j, 1)
                            End If
                        Next
                    Else
                        strBufLine &= strLine.Substring(i, 1)
                    End If
                Next

                ' vervuilde spaties opruimen
                strBuf = System.Text.RegularExpressions.Regex.Replace(strBufLine, " +", " ")

                ' ervoor zorgen dat alle jfr delimiters tab zijn
                ' eerst door de hele string heen om de gedeeltes tussen haakjes geen delimiter meer te laten zijn ...
                strBufLine = ""
                ' The same masking is applied to braces on the already-masked text, so the whole
                ' object list becomes a single field. The first "}" ends it.
                For i = 0 To strBuf.Length - 1
                    If strBuf.Substring(i, 1) = "{" Then
                        Dim strData As String = ""
                        For j = i + 1 To strBuf.Length - 1
                            If strBuf.Substring(j, 1) = "}" Then
                                ' vervang spaties tussen { } tijdelijk door [spc]
                                strBufLine &= "{" & System.Text.RegularExpressions.Regex.Replace(strData, " ", "[spc]") & "}"
                                i = j
                                Exit For
                            Else
                                strData &= strBuf.Substring(j, 1)
                            End If
                        Next
                    Else
                        strBufLine &= strBuf.Substring(i, 1)
                    End If
                Next

                ' vervuilde spaties opruimen < zie volgende regel
                strBufLine = System.Text.RegularExpressions.Regex.Replace(System.Text.RegularExpressions.Regex.Replace(strBufLine, " ", vbTab), "\[spc\]", " ")

                Return strBufLine
            Else
                Return ""
            End If
        Catch ex As Exception
            LogMessage(">>> ERROR in PrepareLine: " & ex.Message, LogMessageEnum.eError, True)
            LogMessage(">>> ERROR in PrepareLine, line: " & strLine, LogMessageEnum.eError, True)
            Return ex.Message
        End Try
    End Function

    Private Function PrepareLineTRANS(strLine As String) As String

        Try
            ' in de regel komen nog "vreemde situaties" voor
            ' bv tekst tussen dubbele apostrophes, zoals in

            ' ervoor zorgen dat alle jfr delimiters tab zijn
            ' eerst door de hele string heen om de gedeeltes tussen haakjes geen delimiter meer te laten zijn ...
            Dim strBufLine As String = ""
            For i = 0 To strLine.Length - 1
                If strLine.Substring(i, 1) = "{" Then
                    Dim strData As String = ""
                    For j = i + 1 To strLine.Length - 1
                        If strLine.Substring(j, 1) = """" Then
                            ' vervang spaties tussen haakjes tijdelijk door [spc]
                            strBufLine &= """" & System.Text.RegularExpressions.Regex.Replace(strData, " ", "[spc]") & """"
                            i = j
                            Exit For
                        Else
                            strData &= strLine.Substring(j, 1)
                        End If
                    Next
                Else
                    strBufLine &= strLine.Substring(i, 1)
                End If
            Next

            ' vervuilde spaties opruimen
            strBufLine = System.Text.RegularExpressions.Regex.Replace(strBufLine, " +", " ")

            ' vervuilde spaties opruimen < zie volgende regel
            strBufLine = System.Text.RegularExpressions.Regex.Replace(System.Text.RegularExpressions.Regex.Replace(strBufLine, " ", vbTab), "\[spc\]", " ")

            Return strBufLine
        Catch ex As Exception
            Return ex.Message
        End Try
    End Function

    ''' <summary>
    ''' One #KONTO entry: nr and name come from the #KONTO pass, and ktype is filled in later by the
    ''' #KTYP pass. ktype stays unset when no #KTYP line matches.
    ''' </summary>
    <System.Runtime.InteropServices.ComVisible(False)>
    Private Class clsKONTO
        Public nr As String
        Public name As String
        Public ktype As String
    End Class

End Module
