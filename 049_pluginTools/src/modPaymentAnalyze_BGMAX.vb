' Reads a BGMAX payment file made of fixed-width lines and turns each recognised record into a
' typed record object. From those objects it builds an Excel workbook, an HTML report and one
' summary row in the shared record dataset. BGMAX_From_Proces drives the run: it rebuilds the
' summary table, parses every line into the module-level gFromBGMAX collection in file order, and
' then hands that collection to the HTML builder and the Excel builder. Each builder walks the
' collection and branches on the record's class. The record classes at the end hold the raw fields
' cut from each line. Their Adjust methods trim padding, drop leading zeros and format amounts
' before either report reads them.
Option Strict Off
Option Explicit On

Imports System.IO
Imports OfficeOpenXml
Imports OfficeOpenXml.Style

Module modPaymentAnalyze_BGMAX


    ' === global constants declarations (private to this module) ===
    Dim MAINDEBUG As Boolean = False

    ' === global variable declarations (private to this module) ===
    Dim myIN As System.IO.StreamReader
    ''' <summary>
    ''' Holds the current line after it has been padded to at least 80 characters. Because it is
    ''' module-level, it still holds the last line read after a run ends.
    ''' </summary>
    Dim myLine As String = ""
    ''' <summary>
    ''' Ordered list of record objects, one per recognised line, kept in file order. Each run
    ''' replaces it before parsing. Both report builders read it without parameters, so it must be
    ''' fully filled before either builder is called.
    ''' </summary>
    Dim gFromBGMAX As Collection = New Collection
    ''' <summary>
    ''' Summary table for one run. BGMAX_InitTables replaces it with a fresh object,
    ''' BGMAX_From_Proces gives it exactly one row, and the run then adds it to gRecordDataSet.
    ''' </summary>
    Dim BGMAXdata As DataTable = New DataTable

    ''' <summary>
    ''' Parses the file at Data(2) and writes the Excel report to Data(6). It stores a summary row
    ''' (company Data(4)) in the table that it adds to gRecordDataSet, and records Data(5) as the
    ''' dataset name. Data(8) = "1" turns on per-line logging. Returns True only after the table has
    ''' been added to the dataset. Any exception along the way is logged and the function returns
    ''' False. The reader is closed in Finally in both cases. Data needs at least nine entries,
    ''' because Data(8) is read first inside the Try.
    ''' </summary>
    Friend Function BGMAX_From_Proces(ByVal Data() As String) As Boolean

        ' Reused at the end to hold the input file name without its directory, which becomes the
        ' row's Reference.
        Dim sLine As String
        Dim oNewRecord As DataRow
        ' Collects the distinct payer names, each one followed by the separator "]:[".
        Dim sQuickSelect As String = ""

        Try
            'Setup which details to be written to logfile
            If Data(8) = "1" Then
                ' Each run sets MAINDEBUG from its own Data(8), so line logging follows the
                ' current run's setting only.
                MAINDEBUG = True
            Else
                ' Any value of Data(8) other than exactly "1", including an empty string, leaves
                ' per-line logging off.
                MAINDEBUG = False
            End If

            ' Each progress message passes the AutoLog value from the first row of
            ' gSettingsRuntime, so that row must exist for the run to start.
            LogMessage(" • initializing tables ...", LogMessageEnum.eNormal, gSettingsRuntime.Rows(0)("AutoLog"))
            ' The table has to be rebuilt before the summary row is created further down, because
            ' NewRow takes its columns from the table as it stands at that point.
            BGMAX_InitTables()

            LogMessage(" • importing...", LogMessageEnum.eNormal, gSettingsRuntime.Rows(0)("AutoLog"))
            ' Local collection keyed by the payer name itself. It keeps only the first occurrence
            ' of each name, so QuickSelect lists every distinct name once, in the order each was
            ' first seen.
            Dim gPayerNames As New Collection
            ' A fresh collection, so records from a previous run never reach this run's reports.
            gFromBGMAX = New Collection
            ' Opened with Encoding.Default, so non-ASCII characters in names and addresses are
            ' decoded with the platform's default encoding. The module-level reader is closed in
            ' the Finally block whatever happens.
            myIN = New StreamReader(Data(2), System.Text.Encoding.Default)
            ' Reads to the end of the stream. A file with no recognised lines still produces a
            ' summary row and two reports that hold only their header and footer.
            Do Until myIN.EndOfStream
                ' Padding to 80 characters lets every fixed-offset Substring below run on short
                ' lines without an ArgumentOutOfRangeException. The widest read, the deposit type
                ' at offset 79, needs all 80 characters. Longer lines are kept as they are.
                myLine = myIN.ReadLine.PadRight(80, " ")
                ' Lines made only of whitespace are skipped, so they never reach the two-character
                ' type switch.
                If myLine.Trim <> "" Then
                    If MAINDEBUG Then
                        ' Debug output is logged as a warning with the force flag True, so it
                        ' appears whatever AutoLog says. Each line is shown with its type code and
                        ' its full padded text.
                        LogMessage("--- " & myLine.Substring(0, 2) & " [" & myLine & "]", LogMessageEnum.eWarning, True)
                    End If
                    ' The first two characters select the record layout. Codes without a Case are
                    ' ignored silently, because there is no Case Else, and they appear in neither
                    ' report.
                    Select Case myLine.Substring(0, 2)
                        ' Offsets 2-21 hold the layout name, 22-23 the version, 24-37 a timestamp
                        ' and 44 the test marker. Characters 38-43 are not read.
                        Case "01"
                            ' --- 01:Initial record
                            Dim oBGMAX_01 As New clsBGMAX_01
                            ' All offsets in this Select are zero-based character positions in the
                            ' padded line.
                            oBGMAX_01.LayoutName = myLine.Substring(2, 20)
                            oBGMAX_01.Version = myLine.Substring(22, 2)
                            ' ParseExact needs exactly 14 digits in yyyyMMddHHmmss form. A blank
                            ' or malformed stamp throws a FormatException, which ends the whole
                            ' run through the outer Catch with a False result and no reports.
                            oBGMAX_01.WriteDate = Date.ParseExact(myLine.Substring(24, 14), "yyyyMMddHHmmss", System.Globalization.DateTimeFormatInfo.InvariantInfo)
                            oBGMAX_01.TestMarker = myLine.Substring(44, 1)
                            ' Adjust runs only after every field has been assigned, because it
                            ' normalises the raw substrings in place.
                            oBGMAX_01.Adjust()
                            gFromBGMAX.Add(oBGMAX_01)
                        ' Opening record with two 10-character giro numbers and a 3-character
                        ' currency code.
                        Case "05"
                            ' --- 05:Opening Record
                            Dim oBGMAX_05 As New clsBGMAX_05
                            ' The number keeps its leading zeros here. Adjust strips them later,
                            ' so "0001234567" becomes "1234567".
                            oBGMAX_05.RecipientBankGiroNumber = myLine.Substring(2, 10)
                            oBGMAX_05.RecipientPlusGiroNumber = myLine.Substring(12, 10)
                            oBGMAX_05.Currency = myLine.Substring(22, 3)
                            oBGMAX_05.Adjust()
                            gFromBGMAX.Add(oBGMAX_05)
                        ' Payment, deduction, extra-reference and sundry-invoicing records all
                        ' share this layout: remitting giro 2-11, reference 12-36, amount 37-54,
                        ' reference code 55, channel code 56, serial number 57-68 and slip-scan
                        ' marker 69.
                        Case "20"
                            ' --- 20:Payment Record
                            Dim oBGMAX_20 As New clsBGMAX_20
                            oBGMAX_20.RemittingBankGiroNumber = myLine.Substring(2, 10)
                            oBGMAX_20.Ref = myLine.Substring(12, 25)
                            ' The amount is read as 18 raw digits with no decimal point. Adjust
                            ' turns it into a value with a decimal comma before the last two
                            ' digits.
                            oBGMAX_20.PaymentAmount = myLine.Substring(37, 18)
                            oBGMAX_20.ReferenceCode = myLine.Substring(55, 1)
                            oBGMAX_20.PaymentChannelCode = myLine.Substring(56, 1)
                            oBGMAX_20.BGCserialnumber = myLine.Substring(57, 12)
                            oBGMAX_20.SlipScanMarker = myLine.Substring(69, 1)
                            oBGMAX_20.Adjust()
                            gFromBGMAX.Add(oBGMAX_20)
                        ' The deduction record differs from the payment layout only by the extra
                        ' deduction code at offset 70.
                        Case "21"
                            ' --- 21:Deduction Record
                            Dim oBGMAX_21 As New clsBGMAX_21
                            oBGMAX_21.RemittingBankGiroNumber = myLine.Substring(2, 10)
                            oBGMAX_21.Ref = myLine.Substring(12, 25)
                            oBGMAX_21.PaymentAmount = myLine.Substring(37, 18)
                            oBGMAX_21.ReferenceCode = myLine.Substring(55, 1)
                            oBGMAX_21.PaymentChannelCode = myLine.Substring(56, 1)
                            oBGMAX_21.BGCserialnumber = myLine.Substring(57, 12)
                            oBGMAX_21.SlipScanMarker = myLine.Substring(69, 1)
                            ' Only the deduction record reads offset 70.
                            oBGMAX_21.DeductionCode = myLine.Substring(70, 1)
                            oBGMAX_21.Adjust()
                            gFromBGMAX.Add(oBGMAX_21)
                        ' Parsed with the same offsets as the payment record, but the reports show
                        ' it without a section header.
                        Case "22"
                            ' --- 22:Extra Reference Record
                            Dim oBGMAX_22 As New clsBGMAX_22
                            oBGMAX_22.RemittingBankGiroNumber = myLine.Substring(2, 10)
                            oBGMAX_22.Ref = myLine.Substring(12, 25)
                            oBGMAX_22.PaymentAmount = myLine.Substring(37, 18)
                            oBGMAX_22.ReferenceCode = myLine.Substring(55, 1)
                            oBGMAX_22.PaymentChannelCode = myLine.Substring(56, 1)
                            oBGMAX_22.BGCserialnumber = myLine.Substring(57, 12)
                            oBGMAX_22.SlipScanMarker = myLine.Substring(69, 1)
                            oBGMAX_22.Adjust()
                            gFromBGMAX.Add(oBGMAX_22)
                        ' Parsed with the same offsets as the payment record. Like record 22, it
                        ' is shown without a section header.
                        Case "23"
                            ' --- 23:Sundry Invoicing Record
                            Dim oBGMAX_23 As New clsBGMAX_23
                            oBGMAX_23.RemittingBankGiroNumber = myLine.Substring(2, 10)
                            oBGMAX_23.Ref = myLine.Substring(12, 25)
                            oBGMAX_23.PaymentAmount = myLine.Substring(37, 18)
                            oBGMAX_23.ReferenceCode = myLine.Substring(55, 1)
                            oBGMAX_23.PaymentChannelCode = myLine.Substring(56, 1)
                            oBGMAX_23.BGCserialnumber = myLine.Substring(57, 12)
                            oBGMAX_23.SlipScanMarker = myLine.Substring(69, 1)
                            oBGMAX_23.Adjust()
                            gFromBGMAX.Add(oBGMAX_23)
                        Case "25" ' --- 25:Information text Post
                            Dim oBGMAX_25 As New clsBGMAX_25
                            ' The 50-character free text starting at offset 2. Adjust trims it.
                            oBGMAX_25.InformationText = myLine.Substring(2, 50)
                            oBGMAX_25.Adjust()
                            gFromBGMAX.Add(oBGMAX_25)
                        Case "26" ' --- 26:Payer's name Post
                            Dim oBGMAX_26 As New clsBGMAX_26
                            ' Two 35-character fields, at offsets 2 and 37.
                            oBGMAX_26.PayersName = myLine.Substring(2, 35)
                            oBGMAX_26.ExtraNameField = myLine.Substring(37, 35)
                            oBGMAX_26.Adjust()
                            gFromBGMAX.Add(oBGMAX_26)
                            ' Contains on a Visual Basic Collection looks up keys, and those key
                            ' comparisons ignore case. So "ABC" and "abc" count as one name, and
                            ' only the first spelling is kept.
                            If gPayerNames.Contains(oBGMAX_26.PayersName) = False Then
                                gPayerNames.Add(oBGMAX_26.PayersName, oBGMAX_26.PayersName)
                            End If
                        Case "27" ' --- 27:Payer's address Post
                            Dim oBGMAX_27 As New clsBGMAX_27
                            ' Address at offset 2 (35 characters) and postcode at offset 37 (9
                            ' characters).
                            oBGMAX_27.PayersAddress = myLine.Substring(2, 35)
                            oBGMAX_27.PayersPostcode = myLine.Substring(37, 9)
                            oBGMAX_27.Adjust()
                            gFromBGMAX.Add(oBGMAX_27)
                        Case "28" ' --- 28:Payer's local address
                            Dim oBGMAX_28 As New clsBGMAX_28
                            oBGMAX_28.PayersLocalAddress = myLine.Substring(2, 35)
                            oBGMAX_28.PayersCountry = myLine.Substring(37, 35)
                            ' Country code at offsets 72-73. The 80-character padding guarantees
                            ' these positions exist even on a short line.
                            oBGMAX_28.PayersCountryCode = myLine.Substring(72, 2)
                            oBGMAX_28.Adjust()
                            gFromBGMAX.Add(oBGMAX_28)
                        ' A single 12-character identity number at offset 2.
                        Case "29" ' --- 29:Corporate identity number Post
                            Dim oBGMAX_29 As New clsBGMAX_29
                            oBGMAX_29.CorporateIdentityNumber = myLine.Substring(2, 12)
                            oBGMAX_29.Adjust()
                            gFromBGMAX.Add(oBGMAX_29)
                        ' Deposit record. Account number 2-36, date 37-44, serial number 45-49,
                        ' amount 50-67, currency 68-70, payment count 71-78, deposit type 79.
                        Case "15"
                            ' --- 15:Accounting/Deposit Record
                            Dim oBGMAX_15 As New clsBGMAX_15
                            oBGMAX_15.RecipientBankAccountNumber = myLine.Substring(2, 35)
                            ' An 8-digit yyyyMMdd date. Blank or invalid text throws and ends the
                            ' run with False, exactly as the timestamp in record 01 does.
                            oBGMAX_15.PaymentDay = Date.ParseExact(myLine.Substring(37, 8), "yyyyMMdd", System.Globalization.DateTimeFormatInfo.InvariantInfo)
                            oBGMAX_15.DepositSerialNumber = myLine.Substring(45, 5)
                            ' Raw amount digits. Adjust formats them the same way as payment
                            ' amounts.
                            oBGMAX_15.DepositAmount = myLine.Substring(50, 18)
                            oBGMAX_15.Currency = myLine.Substring(68, 3)
                            oBGMAX_15.NumberOfPayments = myLine.Substring(71, 8)
                            ' Offset 79 is the last position of the padded line.
                            oBGMAX_15.TypeOfDeposit = myLine.Substring(79, 1)
                            oBGMAX_15.Adjust()
                            gFromBGMAX.Add(oBGMAX_15)
                        ' Trailer with four 8-digit counters, at offsets 2, 10, 18 and 26.
                        Case "70"
                            ' --- 70:Trailer Record
                            Dim oBGMAX_70 As New clsBGMAX_70
                            ' Adjust strips leading zeros and falls back to "0", so "00000012" is
                            ' stored as "12" and "00000000" as "0".
                            oBGMAX_70.NumberOfPaymentRecords = myLine.Substring(2, 8)
                            oBGMAX_70.NumberOfDeductionRecords = myLine.Substring(10, 8)
                            oBGMAX_70.NumberOfExtraReferenceRecords = myLine.Substring(18, 8)
                            oBGMAX_70.NumberOfDepositRecords = myLine.Substring(26, 8)
                            oBGMAX_70.Adjust()
                            gFromBGMAX.Add(oBGMAX_70)
                    End Select
                End If
            Loop
            ' Only the file name goes into the row. For example, a path ending in "\in\pay.txt"
            ' gives "pay.txt".
            sLine = IO.Path.GetFileName(Data(2))

            ' Create a new row
            oNewRecord = BGMAXdata.NewRow
            ' This assignment and the ones after it fill the summary row created from the table
            ' that BGMAX_InitTables just built.
            oNewRecord("Company") = Data(4)
            oNewRecord("Reference") = sLine
            ' Stored in a DateTime column, so PA_CREATED must convert to a date, or the assignment
            ' throws and the run returns False.
            oNewRecord("Created") = PA_CREATED
            oNewRecord("ExtraType") = "FROM"
            oNewRecord("ReportFile") = Data(6)

            LogMessage(" • creating HTML report ...", LogMessageEnum.eNormal, gSettingsRuntime.Rows(0)("AutoLog"))
            ' The HTML report is built before the Excel report. Its string, after Zip, goes into
            ' the row. If the HTML builder fails, it returns "", and that empty string is what
            ' reaches Zip.
            oNewRecord("LastReportData") = Zip(BGMAX_From_CreateReportHtml())

            LogMessage(" • creating report ...", LogMessageEnum.eNormal, gSettingsRuntime.Rows(0)("AutoLog"))
            ' The Excel builder logs its own errors and does not rethrow them, so a failed
            ' workbook still lets the run reach True.
            BGMAX_From_CreateReport(Data(6))

            ' Builds a separator-terminated list of the distinct names, in the order first seen.
            ' For example, names "ANNA" then "BO" give "ANNA]:[BO]:[". With no type 26 records the
            ' value stays "".
            For Each sName As String In gPayerNames
                sQuickSelect = sQuickSelect & sName & "]:["
            Next
            oNewRecord("QuickSelect") = sQuickSelect
            ' The row is added to the table before the table joins the dataset.
            BGMAXdata.Rows.Add(oNewRecord)

            ' gRecordDataSet must not already contain a table named PA_FROM_BGMAX_DATA. If it
            ' does, Add throws, and the run returns False even though both reports have already
            ' been written.
            gRecordDataSet.Tables.Add(BGMAXdata)
            ' The dataset name and the posting flag are written to the same first runtime row that
            ' supplies AutoLog.
            gSettingsRuntime.Rows(0)("RecordDataSetName") = Data(5)
            gSettingsRuntime.Rows(0)("PostRecordDataSet") = True

            LogMessage(" • data saved to dataset [" & Data(5) & "]", LogMessageEnum.eNormal, gSettingsRuntime.Rows(0)("AutoLog"))

            ' Logs every table in the shared dataset with its row count, including tables added by
            ' other code.
            For Each oDT As DataTable In gRecordDataSet.Tables
                LogMessage(" • tablename: " & oDT.TableName & "(" & oDT.Rows.Count.ToString & " rows)", LogMessageEnum.eNormal, gSettingsRuntime.Rows(0)("AutoLog"))
            Next

            ' Reached only when every step above has completed without an exception.
            Return True

        Catch ex As Exception
            ' Errors are only logged here. Control then passes through Finally and falls to the
            ' False return below.
            LogMessage(">>> ERROR in BGMAX_From_Proces: " & ex.Message, LogMessageEnum.eError, True)
            ' === END SUB WITH ERROR ===
        Finally
            ' The reader is closed even after a failure. On a later run, if opening the new file
            ' throws, this check finds the previous run's reader, which is already closed.
            If myIN IsNot Nothing Then
                myIN.Close()
                myIN.Dispose()
            End If

        End Try

        ' Reached only after the Catch block has handled an exception.
        Return False

    End Function

    ''' <summary>
    ''' Writes one worksheet that lists every record in gFromBGMAX in file order. It indents each
    ''' kind of record by column: file-level records at columns 1-2, the opening record at 3-4, and
    ''' payment-level records at 4-5. Any error is logged and swallowed.
    ''' </summary>
    Private Sub BGMAX_From_CreateReport(ByVal strOutputfile As String)
        ' ********************************************************************************************
        ' Description:   This Sub creates the report
        ' Parameters:    strOutputFile: Path + name for the excel file to be created.
        ' ********************************************************************************************
        Dim iNoOfColumns As Integer
        ' Set inside the Using block. It refers to the worksheet of a package that is disposed
        ' when the block ends.
        Dim oSheet As ExcelWorksheet = Nothing
        ' Current worksheet row. Each record branch advances it as it writes, so rows are never
        ' overwritten.
        Dim iRow As Integer
        Dim iCol As Integer

        Try
            ' Deleting an existing file first makes ExcelPackage start a new workbook. Opening an
            ' existing workbook would make the Worksheets.Add below fail on the repeated sheet
            ' name.
            If FileExists(strOutputfile) = True Then
                System.IO.File.Delete(strOutputfile)
            End If
            ' Header rows are shaded from their own column out to this column, so every section's
            ' grey band ends at the same right edge.
            iNoOfColumns = 9

            ' The Using block disposes the package even when a cell write throws. In that case
            ' Save is never reached, so no workbook is written.
            Using excelPackage As ExcelPackage = New ExcelPackage(New IO.FileInfo(strOutputfile))
                oSheet = excelPackage.Workbook.Worksheets.Add("FROM_BGMAX_REPORT") 'Create a new worksheet in the package

                ' Row 1 holds the report title. Record output starts on row 2.
                iRow = 1
                oSheet.Cells(iRow, 1).Value = "Payment Analyze - BGMAX Report"
                oSheet.Cells(iRow, 1).Style.Font.Size = 16
                oSheet.Cells(iRow, 1).Style.Font.Bold = True
                iRow = iRow + 1

                ' Branches on the record's concrete class. Any class without a branch here would
                ' be skipped silently.
                For Each oReportRow As Object In gFromBGMAX
                    ' The initial record writes its header on the current row without advancing
                    ' first. As the first record of the file, it therefore sits directly under the
                    ' title.
                    If TypeOf oReportRow Is clsBGMAX_01 Then
                        oSheet.Cells(iRow, 1).Value = "Initial Record"
                        oSheet.Cells(iRow, 1).Style.Font.Size = 14
                        oSheet.Cells(iRow, 1).Style.Font.Bold = True
                        ' Shades columns 1 to 9 of the header row. The later headers shade from
                        ' their own starting column to 9.
                        For iCol = 1 To iNoOfColumns
                            oSheet.Cells(iRow, iCol).Style.Fill.PatternType = ExcelFillStyle.Solid
                            oSheet.Cells(iRow, iCol).Style.Fill.BackgroundColor.SetColor(System.Drawing.Color.LightGray)
                        Next
                        iRow = iRow + 1

                        oSheet.Cells(iRow, 2).Value = "Layout name: " & CType(oReportRow, clsBGMAX_01).LayoutName
                        iRow = iRow + 1
                        oSheet.Cells(iRow, 2).Value = "Version: " & CType(oReportRow, clsBGMAX_01).Version
                        iRow = iRow + 1
                        ' Shows the timestamp only if its year is fewer than 50 calendar years
                        ' before now. DateDiff with DateInterval.Year compares only the year
                        ' numbers, not whole elapsed years. Older values, including the class
                        ' default of 100 years back, print an empty label.
                        If DateDiff(DateInterval.Year, CType(oReportRow, clsBGMAX_01).WriteDate, Now) < 50 Then
                            oSheet.Cells(iRow, 2).Value = "Write date/time: " & Format(CType(oReportRow, clsBGMAX_01).WriteDate, "yyyy-MM-dd HH:mm:ss")
                        Else
                            oSheet.Cells(iRow, 2).Value = "Write date/time: "
                        End If
                        iRow = iRow + 1
                        oSheet.Cells(iRow, 2).Value = "Test marker: " & CType(oReportRow, clsBGMAX_01).TestMarker

                    ElseIf TypeOf oReportRow Is clsBGMAX_05 Then
                        iRow = iRow + 1
                        ' The opening record's header sits in column 3 and its fields in column 4,
                        ' one step deeper than the initial record.
                        oSheet.Cells(iRow, 3).Value = "Opening Record"
                        oSheet.Cells(iRow, 3).Style.Font.Size = 14
                        oSheet.Cells(iRow, 3).Style.Font.Bold = True
                        For iCol = 3 To iNoOfColumns
                            oSheet.Cells(iRow, iCol).Style.Fill.PatternType = ExcelFillStyle.Solid
                            oSheet.Cells(iRow, iCol).Style.Fill.BackgroundColor.SetColor(System.Drawing.Color.LightGray)
                        Next
                        iRow = iRow + 1
                        oSheet.Cells(iRow, 4).Value = "Recipient bankgiro number: " & CType(oReportRow, clsBGMAX_05).RecipientBankGiroNumber
                        iRow = iRow + 1
                        oSheet.Cells(iRow, 4).Value = "Recipient plusgiro number: " & CType(oReportRow, clsBGMAX_05).RecipientPlusGiroNumber
                        iRow = iRow + 1
                        oSheet.Cells(iRow, 4).Value = "Currency: " & CType(oReportRow, clsBGMAX_05).Currency

                    ElseIf TypeOf oReportRow Is clsBGMAX_20 Then
                        iRow = iRow + 1
                        oSheet.Cells(iRow, 4).Value = "Payment Record"
                        oSheet.Cells(iRow, 4).Style.Font.Size = 14
                        oSheet.Cells(iRow, 4).Style.Font.Bold = True
                        For iCol = 4 To iNoOfColumns
                            oSheet.Cells(iRow, iCol).Style.Fill.PatternType = ExcelFillStyle.Solid
                            oSheet.Cells(iRow, iCol).Style.Fill.BackgroundColor.SetColor(System.Drawing.Color.LightGray)
                        Next
                        iRow = iRow + 1
                        oSheet.Cells(iRow, 5).Value = "Remitting bankgiro number: " & CType(oReportRow, clsBGMAX_20).RemittingBankGiroNumber
                        iRow = iRow + 1
                        oSheet.Cells(iRow, 5).Value = "Reference: " & CType(oReportRow, clsBGMAX_20).Ref
                        iRow = iRow + 1
                        oSheet.Cells(iRow, 5).Value = "Payment amount: " & CType(oReportRow, clsBGMAX_20).PaymentAmount
                        iRow = iRow + 1
                        oSheet.Cells(iRow, 5).Value = "Reference code: " & CType(oReportRow, clsBGMAX_20).ReferenceCode
                        iRow = iRow + 1
                        oSheet.Cells(iRow, 5).Value = "Payment channel code: " & CType(oReportRow, clsBGMAX_20).PaymentChannelCode
                        iRow = iRow + 1
                        oSheet.Cells(iRow, 5).Value = "BGC serialnumber: " & CType(oReportRow, clsBGMAX_20).BGCserialnumber
                        iRow = iRow + 1
                        oSheet.Cells(iRow, 5).Value = "Slip scan marker: " & CType(oReportRow, clsBGMAX_20).SlipScanMarker

                    ElseIf TypeOf oReportRow Is clsBGMAX_21 Then
                        iRow = iRow + 1
                        oSheet.Cells(iRow, 4).Value = "Deduction Record"
                        oSheet.Cells(iRow, 4).Style.Font.Size = 14
                        oSheet.Cells(iRow, 4).Style.Font.Bold = True
                        For iCol = 4 To iNoOfColumns
                            oSheet.Cells(iRow, iCol).Style.Fill.PatternType = ExcelFillStyle.Solid
                            oSheet.Cells(iRow, iCol).Style.Fill.BackgroundColor.SetColor(System.Drawing.Color.LightGray)
                        Next
                        iRow = iRow + 1
                        oSheet.Cells(iRow, 5).Value = "Remitting bankgiro number: " & CType(oReportRow, clsBGMAX_21).RemittingBankGiroNumber
                        iRow = iRow + 1
                        oSheet.Cells(iRow, 5).Value = "Reference: " & CType(oReportRow, clsBGMAX_21).Ref
                        iRow = iRow + 1
                        oSheet.Cells(iRow, 5).Value = "Payment amount: " & CType(oReportRow, clsBGMAX_21).PaymentAmount
                        iRow = iRow + 1
                        oSheet.Cells(iRow, 5).Value = "Reference code: " & CType(oReportRow, clsBGMAX_21).ReferenceCode
                        iRow = iRow + 1
                        oSheet.Cells(iRow, 5).Value = "Payment channel code: " & CType(oReportRow, clsBGMAX_21).PaymentChannelCode
                        iRow = iRow + 1
                        oSheet.Cells(iRow, 5).Value = "BGC serialnumber: " & CType(oReportRow, clsBGMAX_21).BGCserialnumber
                        iRow = iRow + 1
                        oSheet.Cells(iRow, 5).Value = "Slip scan marker: " & CType(oReportRow, clsBGMAX_21).SlipScanMarker
                        iRow = iRow + 1
                        oSheet.Cells(iRow, 5).Value = "Deduction code: " & CType(oReportRow, clsBGMAX_21).DeductionCode

                    ElseIf TypeOf oReportRow Is clsBGMAX_22 Then
                        iRow = iRow + 1
                        oSheet.Cells(iRow, 5).Value = "Remitting bankgiro number: " & CType(oReportRow, clsBGMAX_22).RemittingBankGiroNumber
                        iRow = iRow + 1
                        oSheet.Cells(iRow, 5).Value = "Reference: " & CType(oReportRow, clsBGMAX_22).Ref
                        iRow = iRow + 1
                        oSheet.Cells(iRow, 5).Value = "Payment amount: " & CType(oReportRow, clsBGMAX_22).PaymentAmount
                        iRow = iRow + 1
                        oSheet.Cells(iRow, 5).Value = "Reference code: " & CType(oReportRow, clsBGMAX_22).ReferenceCode
                        iRow = iRow + 1
                        oSheet.Cells(iRow, 5).Value = "Payment channel code: " & CType(oReportRow, clsBGMAX_22).PaymentChannelCode
                        iRow = iRow + 1
                        oSheet.Cells(iRow, 5).Value = "BGC serialnumber: " & CType(oReportRow, clsBGMAX_22).BGCserialnumber
                        iRow = iRow + 1
                        oSheet.Cells(iRow, 5).Value = "Slip scan marker: " & CType(oReportRow, clsBGMAX_22).SlipScanMarker

                    ElseIf TypeOf oReportRow Is clsBGMAX_23 Then
                        iRow = iRow + 1
                        oSheet.Cells(iRow, 5).Value = "Remitting bankgiro number: " & CType(oReportRow, clsBGMAX_23).RemittingBankGiroNumber
                        iRow = iRow + 1
                        oSheet.Cells(iRow, 5).Value = "Reference: " & CType(oReportRow, clsBGMAX_23).Ref
                        iRow = iRow + 1
                        oSheet.Cells(iRow, 5).Value = "Payment amount: " & CType(oReportRow, clsBGMAX_23).PaymentAmount
                        iRow = iRow + 1
                        oSheet.Cells(iRow, 5).Value = "Reference code: " & CType(oReportRow, clsBGMAX_23).ReferenceCode
                        iRow = iRow + 1
                        oSheet.Cells(iRow, 5).Value = "Payment channel code: " & CType(oReportRow, clsBGMAX_23).PaymentChannelCode
                        iRow = iRow + 1
                        oSheet.Cells(iRow, 5).Value = "BGC serialnumber: " & CType(oReportRow, clsBGMAX_23).BGCserialnumber
                        iRow = iRow + 1
                        oSheet.Cells(iRow, 5).Value = "Slip scan marker: " & CType(oReportRow, clsBGMAX_23).SlipScanMarker

                    ElseIf TypeOf oReportRow Is clsBGMAX_25 Then
                        iRow = iRow + 1
                        oSheet.Cells(iRow, 5).Value = "Information text: " & CType(oReportRow, clsBGMAX_25).InformationText

                    ElseIf TypeOf oReportRow Is clsBGMAX_26 Then
                        iRow = iRow + 1
                        oSheet.Cells(iRow, 5).Value = "Payer's name: " & CType(oReportRow, clsBGMAX_26).PayersName
                        iRow = iRow + 1
                        oSheet.Cells(iRow, 5).Value = "Extra name field: " & CType(oReportRow, clsBGMAX_26).ExtraNameField

                    ElseIf TypeOf oReportRow Is clsBGMAX_27 Then
                        iRow = iRow + 1
                        oSheet.Cells(iRow, 5).Value = "Payer's address: " & CType(oReportRow, clsBGMAX_27).PayersAddress
                        iRow = iRow + 1
                        oSheet.Cells(iRow, 5).Value = "Payer's postcode: " & CType(oReportRow, clsBGMAX_27).PayersPostcode

                    ElseIf TypeOf oReportRow Is clsBGMAX_28 Then
                        iRow = iRow + 1
                        oSheet.Cells(iRow, 5).Value = "Payer's local address: " & CType(oReportRow, clsBGMAX_28).PayersLocalAddress
                        iRow = iRow + 1
                        oSheet.Cells(iRow, 5).Value = "Payer's country: " & CType(oReportRow, clsBGMAX_28).PayersCountry
                        iRow = iRow + 1
                        oSheet.Cells(iRow, 5).Value = "Payer's country code: " & CType(oReportRow, clsBGMAX_28).PayersCountryCode

                    ElseIf TypeOf oReportRow Is clsBGMAX_29 Then
                        iRow = iRow + 1
                        oSheet.Cells(iRow, 5).Value = "Corporate identity number: " & CType(oReportRow, clsBGMAX_29).CorporateIdentityNumber

                    ElseIf TypeOf oReportRow Is clsBGMAX_15 Then
                        iRow = iRow + 1
                        oSheet.Cells(iRow, 4).Value = "Deposit Record"
                        oSheet.Cells(iRow, 4).Style.Font.Size = 14
                        oSheet.Cells(iRow, 4).Style.Font.Bold = True
                        For iCol = 4 To iNoOfColumns
                            oSheet.Cells(iRow, iCol).Style.Fill.PatternType = ExcelFillStyle.Solid
                            oSheet.Cells(iRow, iCol).Style.Fill.BackgroundColor.SetColor(System.Drawing.Color.LightGray)
                        Next
                        iRow = iRow + 1
                        oSheet.Cells(iRow, 5).Value = "Recipient bankaccount number: " & CType(oReportRow, clsBGMAX_15).RecipientBankAccountNumber
                        iRow = iRow + 1
                        ' Same 50-year check as the initial record's timestamp.
                        If DateDiff(DateInterval.Year, CType(oReportRow, clsBGMAX_15).PaymentDay, Now) < 50 Then
                            oSheet.Cells(iRow, 5).Value = "Payment day: " & Format(CType(oReportRow, clsBGMAX_15).PaymentDay, "yyyy-MM-dd")
                        Else
                            oSheet.Cells(iRow, 5).Value = "Payment day: "
                        End If
                        iRow = iRow + 1
                        oSheet.Cells(iRow, 5).Value = "Deposit serialnumber: " & CType(oReportRow, clsBGMAX_15).DepositSerialNumber
                        iRow = iRow + 1
                        oSheet.Cells(iRow, 5).Value = "Deposit amount: " & CType(oReportRow, clsBGMAX_15).DepositAmount
                        iRow = iRow + 1
                        oSheet.Cells(iRow, 5).Value = "Currency: " & CType(oReportRow, clsBGMAX_15).Currency
                        iRow = iRow + 1
                        oSheet.Cells(iRow, 5).Value = "Number of payments: " & CType(oReportRow, clsBGMAX_15).NumberOfPayments
                        iRow = iRow + 1
                        oSheet.Cells(iRow, 5).Value = "Type of deposit: " & CType(oReportRow, clsBGMAX_15).TypeOfDeposit
                        ' This extra increment leaves one empty row after the deposit block,
                        ' because the next branch advances again before it writes.
                        iRow = iRow + 1

                    ElseIf TypeOf oReportRow Is clsBGMAX_70 Then
                        ' The trailer goes back to column 1, level with the initial record, and is
                        ' shaded across all nine columns.
                        iRow = iRow + 1
                        oSheet.Cells(iRow, 1).Value = "Trailer Record"
                        oSheet.Cells(iRow, 1).Style.Font.Size = 14
                        oSheet.Cells(iRow, 1).Style.Font.Bold = True
                        For iCol = 1 To iNoOfColumns
                            oSheet.Cells(iRow, iCol).Style.Fill.PatternType = ExcelFillStyle.Solid
                            oSheet.Cells(iRow, iCol).Style.Fill.BackgroundColor.SetColor(System.Drawing.Color.LightGray)
                        Next
                        iRow = iRow + 1
                        oSheet.Cells(iRow, 2).Value = "Number of payment records: " & CType(oReportRow, clsBGMAX_70).NumberOfPaymentRecords
                        iRow = iRow + 1
                        oSheet.Cells(iRow, 2).Value = "Number of deduction records: " & CType(oReportRow, clsBGMAX_70).NumberOfDeductionRecords
                        iRow = iRow + 1
                        oSheet.Cells(iRow, 2).Value = "Number of extra reference records: " & CType(oReportRow, clsBGMAX_70).NumberOfExtraReferenceRecords
                        iRow = iRow + 1
                        oSheet.Cells(iRow, 2).Value = "Number of deposit records: " & CType(oReportRow, clsBGMAX_70).NumberOfDepositRecords
                        ' As after the deposit block, this leaves a blank row after the trailer.
                        iRow = iRow + 1
                    End If
                Next
                ' Writes the workbook to the path given to the FileInfo. Without this call,
                ' disposal alone writes nothing.
                excelPackage.Save()
            End Using
        Catch ex As Exception
            ' The error is logged here and not passed on, so BGMAX_From_Proces carries on to the
            ' summary row.
            LogMessage(">>> ERROR in BGMAX_From_CreateReport: " & ex.Message, LogMessageEnum.eError, True)
        End Try

    End Sub

    ''' <summary>
    ''' Builds the same record walk as the Excel report, but as rows of an HTML table, and renders
    ''' the table to a string. Text read from the file is encoded with HtmlText. The markup only
    ''' adds anchors: top, bottom and one per payer. Returns "" when any step throws.
    ''' </summary>
    Private Function BGMAX_From_CreateReportHtml() As String
        Try
            ' Passed unchanged to every ReportTableAddRow call as the table width.
            Dim iNoOfColumns As Integer = 5
            ' A server-side HtmlTable that is assembled in memory and rendered once at the end. It
            ' is never attached to a page.
            Dim oTable As New System.Web.UI.HtmlControls.HtmlTable()
            Dim oRows As System.Web.UI.HtmlControls.HtmlTableRow
            ' A "::"-delimited list of the StringReverse forms of the payer names already given an
            ' anchor. It starts as "::" so that every lookup can search for "::" & key & "::".
            Dim oNames As String = "::"
            Dim In_Memory_HTML As System.IO.StringWriter
            Dim In_Memory_HTML_Writer As System.Web.UI.HtmlTextWriter

            ' Start to build the reporttable in HTML-format
            oTable.Attributes.Add("cellpadding", "0")
            ' Together with the cellpadding attribute above, this removes spacing between cells
            ' and stretches the table to full width.
            oTable.Attributes.Add("cellspacing", "0")
            oTable.Attributes.Add("width", "100%")

            ' === Reportheader ===
            oRows = ReportTableAddRow(iNoOfColumns, 1, "<a name='top'></a>", "pa_report_header")
            ' The 'top' and 'bottom' anchors and the "&nbsp;" spacer are passed as literal markup.
            ' Every value read from the file goes through HtmlText first.
            oTable.Rows.Add(oRows)

            ' Walks the same collection as the Excel report. The second ReportTableAddRow argument
            ' grows with nesting: 1 for file-level headers, 2 for their entries and the opening
            ' header, 3 for opening entries and section headers, and 4 for payment-level entries.
            For Each oReportRow As Object In gFromBGMAX
                If TypeOf oReportRow Is clsBGMAX_01 Then
                    ' The initial record's header uses the pa_report_header class at level 1,
                    ' matching the trailer header.
                    oRows = ReportTableAddRow(iNoOfColumns, 1, "Initial record", "pa_report_header")
                    oTable.Rows.Add(oRows)
                    oRows = ReportTableAddRow(iNoOfColumns, 2, "Layout name: " & HtmlText(CType(oReportRow, clsBGMAX_01).LayoutName), "pa_report_entry")
                    oTable.Rows.Add(oRows)
                    oRows = ReportTableAddRow(iNoOfColumns, 2, "Version: " & HtmlText(CType(oReportRow, clsBGMAX_01).Version), "pa_report_entry")
                    oTable.Rows.Add(oRows)
                    ' Same 50-year check as the Excel report. The date string is built only from
                    ' the format pattern's digits and separators, so it is not passed through
                    ' HtmlText.
                    If DateDiff(DateInterval.Year, CType(oReportRow, clsBGMAX_01).WriteDate, Now) < 50 Then
                        oRows = ReportTableAddRow(iNoOfColumns, 2, "Write date: " & CType(oReportRow, clsBGMAX_01).WriteDate.ToString("yyyy-MM-dd HH:mm:ss"), "pa_report_entry")
                    Else
                        oRows = ReportTableAddRow(iNoOfColumns, 2, "Write date: ", "pa_report_entry")
                    End If
                    oTable.Rows.Add(oRows)
                    oRows = ReportTableAddRow(iNoOfColumns, 2, "Test marker: " & HtmlText(CType(oReportRow, clsBGMAX_01).TestMarker), "pa_report_entry")
                    oTable.Rows.Add(oRows)

                ElseIf TypeOf oReportRow Is clsBGMAX_05 Then
                    ' The opening record uses the header class but at level 2, one step inside the
                    ' initial record.
                    oRows = ReportTableAddRow(iNoOfColumns, 2, "Opening record", "pa_report_header")
                    oTable.Rows.Add(oRows)
                    oRows = ReportTableAddRow(iNoOfColumns, 3, "Recipient bankgiro number: " & HtmlText(CType(oReportRow, clsBGMAX_05).RecipientBankGiroNumber), "pa_report_entry")
                    oTable.Rows.Add(oRows)
                    oRows = ReportTableAddRow(iNoOfColumns, 3, "Recipient plusgiro number: " & HtmlText(CType(oReportRow, clsBGMAX_05).RecipientPlusGiroNumber), "pa_report_entry")
                    oTable.Rows.Add(oRows)
                    oRows = ReportTableAddRow(iNoOfColumns, 3, "Currency: " & HtmlText(CType(oReportRow, clsBGMAX_05).Currency), "pa_report_entry")
                    oTable.Rows.Add(oRows)

                ElseIf TypeOf oReportRow Is clsBGMAX_20 Then
                    ' Payment, deduction and deposit headers use the pa_report_section class at
                    ' level 3. Detail rows sit at level 4.
                    oRows = ReportTableAddRow(iNoOfColumns, 3, "Payment Record", "pa_report_section")
                    oTable.Rows.Add(oRows)
                    oRows = ReportTableAddRow(iNoOfColumns, 4, "Remitting bankgiro number: " & HtmlText(CType(oReportRow, clsBGMAX_20).RemittingBankGiroNumber), "pa_report_entry")
                    oTable.Rows.Add(oRows)
                    oRows = ReportTableAddRow(iNoOfColumns, 4, "Reference: " & HtmlText(CType(oReportRow, clsBGMAX_20).Ref), "pa_report_entry")
                    oTable.Rows.Add(oRows)
                    oRows = ReportTableAddRow(iNoOfColumns, 4, "Payment amount: " & HtmlText(CType(oReportRow, clsBGMAX_20).PaymentAmount), "pa_report_entry")
                    oTable.Rows.Add(oRows)
                    oRows = ReportTableAddRow(iNoOfColumns, 4, "Reference code: " & HtmlText(CType(oReportRow, clsBGMAX_20).ReferenceCode), "pa_report_entry")
                    oTable.Rows.Add(oRows)
                    oRows = ReportTableAddRow(iNoOfColumns, 4, "Payment channel code: " & HtmlText(CType(oReportRow, clsBGMAX_20).PaymentChannelCode), "pa_report_entry")
                    oTable.Rows.Add(oRows)
                    oRows = ReportTableAddRow(iNoOfColumns, 4, "BGC serialnumber: " & HtmlText(CType(oReportRow, clsBGMAX_20).BGCserialnumber), "pa_report_entry")
                    oTable.Rows.Add(oRows)
                    oRows = ReportTableAddRow(iNoOfColumns, 4, "Slip scan marker: " & HtmlText(CType(oReportRow, clsBGMAX_20).SlipScanMarker), "pa_report_entry")
                    oTable.Rows.Add(oRows)

                ElseIf TypeOf oReportRow Is clsBGMAX_21 Then
                    oRows = ReportTableAddRow(iNoOfColumns, 3, "Deduction Record", "pa_report_section")
                    oTable.Rows.Add(oRows)
                    oRows = ReportTableAddRow(iNoOfColumns, 4, "Remitting bankgiro number: " & HtmlText(CType(oReportRow, clsBGMAX_21).RemittingBankGiroNumber), "pa_report_entry")
                    oTable.Rows.Add(oRows)
                    oRows = ReportTableAddRow(iNoOfColumns, 4, "Reference: " & HtmlText(CType(oReportRow, clsBGMAX_21).Ref), "pa_report_entry")
                    oTable.Rows.Add(oRows)
                    oRows = ReportTableAddRow(iNoOfColumns, 4, "Payment amount: " & HtmlText(CType(oReportRow, clsBGMAX_21).PaymentAmount), "pa_report_entry")
                    oTable.Rows.Add(oRows)
                    oRows = ReportTableAddRow(iNoOfColumns, 4, "Reference code: " & HtmlText(CType(oReportRow, clsBGMAX_21).ReferenceCode), "pa_report_entry")
                    oTable.Rows.Add(oRows)
                    oRows = ReportTableAddRow(iNoOfColumns, 4, "Payment channel code: " & HtmlText(CType(oReportRow, clsBGMAX_21).PaymentChannelCode), "pa_report_entry")
                    oTable.Rows.Add(oRows)
                    oRows = ReportTableAddRow(iNoOfColumns, 4, "BGC serialnumber: " & HtmlText(CType(oReportRow, clsBGMAX_21).BGCserialnumber), "pa_report_entry")
                    oTable.Rows.Add(oRows)
                    oRows = ReportTableAddRow(iNoOfColumns, 4, "Slip scan marker: " & HtmlText(CType(oReportRow, clsBGMAX_21).SlipScanMarker), "pa_report_entry")
                    oTable.Rows.Add(oRows)
                    oRows = ReportTableAddRow(iNoOfColumns, 4, "Deduction code: " & HtmlText(CType(oReportRow, clsBGMAX_21).DeductionCode), "pa_report_entry")
                    oTable.Rows.Add(oRows)

                ElseIf TypeOf oReportRow Is clsBGMAX_22 Then
                    ' Extra-reference rows have no section header and join the preceding block at
                    ' level 4, as in the Excel report.
                    oRows = ReportTableAddRow(iNoOfColumns, 4, "Remitting bankgiro number: " & HtmlText(CType(oReportRow, clsBGMAX_22).RemittingBankGiroNumber), "pa_report_entry")
                    oTable.Rows.Add(oRows)
                    oRows = ReportTableAddRow(iNoOfColumns, 4, "Reference: " & HtmlText(CType(oReportRow, clsBGMAX_22).Ref), "pa_report_entry")
                    oTable.Rows.Add(oRows)
                    oRows = ReportTableAddRow(iNoOfColumns, 4, "Payment amount: " & HtmlText(CType(oReportRow, clsBGMAX_22).PaymentAmount), "pa_report_entry")
                    oTable.Rows.Add(oRows)
                    oRows = ReportTableAddRow(iNoOfColumns, 4, "Reference code: " & HtmlText(CType(oReportRow, clsBGMAX_22).ReferenceCode), "pa_report_entry")
                    oTable.Rows.Add(oRows)
                    oRows = ReportTableAddRow(iNoOfColumns, 4, "Payment channel code: " & HtmlText(CType(oReportRow, clsBGMAX_22).PaymentChannelCode), "pa_report_entry")
                    oTable.Rows.Add(oRows)
                    oRows = ReportTableAddRow(iNoOfColumns, 4, "BGC serialnumber: " & HtmlText(CType(oReportRow, clsBGMAX_22).BGCserialnumber), "pa_report_entry")
                    oTable.Rows.Add(oRows)
                    oRows = ReportTableAddRow(iNoOfColumns, 4, "Slip scan marker: " & HtmlText(CType(oReportRow, clsBGMAX_22).SlipScanMarker), "pa_report_entry")
                    oTable.Rows.Add(oRows)

                ElseIf TypeOf oReportRow Is clsBGMAX_23 Then
                    ' Sundry-invoicing rows follow the same headerless pattern as extra-reference
                    ' rows.
                    oRows = ReportTableAddRow(iNoOfColumns, 4, "Remitting bankgiro number: " & HtmlText(CType(oReportRow, clsBGMAX_23).RemittingBankGiroNumber), "pa_report_entry")
                    oTable.Rows.Add(oRows)
                    oRows = ReportTableAddRow(iNoOfColumns, 4, "Reference: " & HtmlText(CType(oReportRow, clsBGMAX_23).Ref), "pa_report_entry")
                    oTable.Rows.Add(oRows)
                    oRows = ReportTableAddRow(iNoOfColumns, 4, "Payment amount: " & HtmlText(CType(oReportRow, clsBGMAX_23).PaymentAmount), "pa_report_entry")
                    oTable.Rows.Add(oRows)
                    oRows = ReportTableAddRow(iNoOfColumns, 4, "Reference code: " & HtmlText(CType(oReportRow, clsBGMAX_23).ReferenceCode), "pa_report_entry")
                    oTable.Rows.Add(oRows)
                    oRows = ReportTableAddRow(iNoOfColumns, 4, "Payment channel code: " & HtmlText(CType(oReportRow, clsBGMAX_23).PaymentChannelCode), "pa_report_entry")
                    oTable.Rows.Add(oRows)
                    oRows = ReportTableAddRow(iNoOfColumns, 4, "BGC serialnumber: " & HtmlText(CType(oReportRow, clsBGMAX_23).BGCserialnumber), "pa_report_entry")
                    oTable.Rows.Add(oRows)
                    oRows = ReportTableAddRow(iNoOfColumns, 4, "Slip scan marker: " & HtmlText(CType(oReportRow, clsBGMAX_23).SlipScanMarker), "pa_report_entry")
                    oTable.Rows.Add(oRows)

                ElseIf TypeOf oReportRow Is clsBGMAX_25 Then
                    ' Information text is encoded, because a 50-character free-text field can
                    ' contain markup characters.
                    oRows = ReportTableAddRow(iNoOfColumns, 4, "Information text: " & HtmlText(CType(oReportRow, clsBGMAX_25).InformationText), "pa_report_entry")
                    oTable.Rows.Add(oRows)

                ElseIf TypeOf oReportRow Is clsBGMAX_26 Then
                    ' Only the first record for a given StringReverse form gets an anchor. For
                    ' example, the second record with the same name finds "::" & key & "::"
                    ' already in oNames and takes the Else branch, so each anchor name occurs once
                    ' in the output.
                    If Not oNames.Contains("::" & StringReverse(CType(oReportRow, clsBGMAX_26).PayersName) & "::") Then
                        ' The anchor name is HTML-encoded, but the copy kept in oNames is not. The
                        ' duplicate check therefore compares unencoded values.
                        oRows = ReportTableAddRow(iNoOfColumns, 4, "<a name='" & HtmlText(StringReverse(CType(oReportRow, clsBGMAX_26).PayersName)) & "'></a>" & _
                                                  "Payer's name: " & HtmlText(CType(oReportRow, clsBGMAX_26).PayersName), _
                                                  "pa_report_entry")
                        ' Appending key & "::" keeps the list in the form "::k1::k2::". Every
                        ' stored key is then bounded by separators on both sides, so a key cannot
                        ' match part of a longer one.
                        oNames = oNames & StringReverse(CType(oReportRow, clsBGMAX_26).PayersName) & "::"
                    Else
                        ' Repeated names still get their own row, only without an anchor.
                        oRows = ReportTableAddRow(iNoOfColumns, 4, "Payer's name: " & HtmlText(CType(oReportRow, clsBGMAX_26).PayersName), "pa_report_entry")
                    End If
                    oTable.Rows.Add(oRows)
                    oRows = ReportTableAddRow(iNoOfColumns, 4, "Extra name field: " & HtmlText(CType(oReportRow, clsBGMAX_26).ExtraNameField), "pa_report_entry")
                    oTable.Rows.Add(oRows)

                ElseIf TypeOf oReportRow Is clsBGMAX_27 Then
                    oRows = ReportTableAddRow(iNoOfColumns, 4, "Payer's address: " & HtmlText(CType(oReportRow, clsBGMAX_27).PayersAddress), "pa_report_entry")
                    oTable.Rows.Add(oRows)
                    oRows = ReportTableAddRow(iNoOfColumns, 4, "Payer's postcode: " & HtmlText(CType(oReportRow, clsBGMAX_27).PayersPostcode), "pa_report_entry")
                    oTable.Rows.Add(oRows)

                ElseIf TypeOf oReportRow Is clsBGMAX_28 Then
                    oRows = ReportTableAddRow(iNoOfColumns, 4, "Payer's local address: " & HtmlText(CType(oReportRow, clsBGMAX_28).PayersLocalAddress), "pa_report_entry")
                    oTable.Rows.Add(oRows)
                    oRows = ReportTableAddRow(iNoOfColumns, 4, "Payer's country: " & HtmlText(CType(oReportRow, clsBGMAX_28).PayersCountry), "pa_report_entry")
                    oTable.Rows.Add(oRows)
                    oRows = ReportTableAddRow(iNoOfColumns, 4, "Payer's country code: " & HtmlText(CType(oReportRow, clsBGMAX_28).PayersCountryCode), "pa_report_entry")
                    oTable.Rows.Add(oRows)

                ElseIf TypeOf oReportRow Is clsBGMAX_29 Then
                    oRows = ReportTableAddRow(iNoOfColumns, 4, "Corporate identity number: " & HtmlText(CType(oReportRow, clsBGMAX_29).CorporateIdentityNumber), "pa_report_entry")
                    oTable.Rows.Add(oRows)

                ElseIf TypeOf oReportRow Is clsBGMAX_15 Then
                    ' The deposit header comes at level 3 with the section class, level with the
                    ' payment headers.
                    oRows = ReportTableAddRow(iNoOfColumns, 3, "Deposit record", "pa_report_section")
                    oTable.Rows.Add(oRows)
                    oRows = ReportTableAddRow(iNoOfColumns, 4, "Recipient bankaccount number: " & HtmlText(CType(oReportRow, clsBGMAX_15).RecipientBankAccountNumber), "pa_report_entry")
                    oTable.Rows.Add(oRows)
                    If DateDiff(DateInterval.Year, CType(oReportRow, clsBGMAX_15).PaymentDay, Now) < 50 Then
                        oRows = ReportTableAddRow(iNoOfColumns, 4, "Payment day: " & CType(oReportRow, clsBGMAX_15).PaymentDay.ToString("yyyy-MM-dd"), "pa_report_entry")
                    Else
                        oRows = ReportTableAddRow(iNoOfColumns, 4, "Payment day: ", "pa_report_entry")
                    End If
                    oTable.Rows.Add(oRows)
                    oRows = ReportTableAddRow(iNoOfColumns, 4, "Deposit serialnumber: " & HtmlText(CType(oReportRow, clsBGMAX_15).DepositSerialNumber), "pa_report_entry")
                    oTable.Rows.Add(oRows)
                    oRows = ReportTableAddRow(iNoOfColumns, 4, "Deposit amount: " & HtmlText(CType(oReportRow, clsBGMAX_15).DepositAmount), "pa_report_entry")
                    oTable.Rows.Add(oRows)
                    oRows = ReportTableAddRow(iNoOfColumns, 4, "Currency: " & HtmlText(CType(oReportRow, clsBGMAX_15).Currency), "pa_report_entry")
                    oTable.Rows.Add(oRows)
                    oRows = ReportTableAddRow(iNoOfColumns, 4, "Number of payments: " & HtmlText(CType(oReportRow, clsBGMAX_15).NumberOfPayments), "pa_report_entry")
                    oTable.Rows.Add(oRows)
                    oRows = ReportTableAddRow(iNoOfColumns, 4, "Type of deposit: " & HtmlText(CType(oReportRow, clsBGMAX_15).TypeOfDeposit), "pa_report_entry")
                    oTable.Rows.Add(oRows)

                ElseIf TypeOf oReportRow Is clsBGMAX_70 Then
                    ' The trailer header returns to level 1.
                    oRows = ReportTableAddRow(iNoOfColumns, 1, "Trailer record", "pa_report_header")
                    oTable.Rows.Add(oRows)
                    oRows = ReportTableAddRow(iNoOfColumns, 2, "Number of payment records: " & HtmlText(CType(oReportRow, clsBGMAX_70).NumberOfPaymentRecords), "pa_report_entry")
                    oTable.Rows.Add(oRows)
                    oRows = ReportTableAddRow(iNoOfColumns, 2, "Number of deduction records: " & HtmlText(CType(oReportRow, clsBGMAX_70).NumberOfDeductionRecords), "pa_report_entry")
                    oTable.Rows.Add(oRows)
                    oRows = ReportTableAddRow(iNoOfColumns, 2, "Number of extra reference records: " & HtmlText(CType(oReportRow, clsBGMAX_70).NumberOfExtraReferenceRecords), "pa_report_entry")
                    oTable.Rows.Add(oRows)
                    oRows = ReportTableAddRow(iNoOfColumns, 2, "Number of deposit records: " & HtmlText(CType(oReportRow, clsBGMAX_70).NumberOfDepositRecords), "pa_report_entry")
                    oTable.Rows.Add(oRows)
                    ' A non-breaking-space row after the trailer keeps an empty spacer row visible
                    ' after the block.
                    oRows = ReportTableAddRow(iNoOfColumns, 1, "&nbsp;", "pa_report_entry")
                    oTable.Rows.Add(oRows)
                End If

            Next

            ' ==== ReportFooter ====
            oRows = ReportTableAddRow(iNoOfColumns, 1, "<a name='bottom'></a>", "pa_report_entry")
            ' Adding the footer anchor after the loop means it always follows the last record.
            oTable.Rows.Add(oRows)

            ' The table is rendered into a StringWriter through an HtmlTextWriter, and the
            ' writer's accumulated text becomes the return value.
            In_Memory_HTML = New System.IO.StringWriter
            In_Memory_HTML_Writer = New System.Web.UI.HtmlTextWriter(In_Memory_HTML)
            oTable.RenderControl(In_Memory_HTML_Writer)
            Return In_Memory_HTML.ToString

        Catch ex As Exception
            ' Only logged. The caller still gets a string, namely the empty string below.
            LogMessage(">>> ERROR in BGMAX_From_CreateReportHtml: " & ex.Message, LogMessageEnum.eError, True)
        End Try
        ' Reached only after the Catch block has run, because the Try block returns on success.
        Return ""
    End Function

    ''' <summary>
    ''' Thin wrapper around HttpUtility.HtmlEncode, which turns characters such as &lt;, &gt;, &amp;
    ''' and quotes into entities. Every field value shown in the HTML report goes through it.
    ''' </summary>
    Private Function HtmlText(ByVal sValue As String) As String
        Return System.Web.HttpUtility.HtmlEncode(sValue)
    End Function
    ''' <summary>
    ''' Replaces BGMAXdata with a new, empty table named PA_FROM_BGMAX_DATA that has nine typed
    ''' columns. A new object each run means rows from an earlier run are never carried over. Errors
    ''' are logged and not passed on, so the caller continues even if the table is incomplete.
    ''' </summary>
    Private Sub BGMAX_InitTables()

        Dim sTempString As String
        Try
            ' The table name is the prefix plus "_DATA", giving "PA_FROM_BGMAX_DATA". That name
            ' must be unique within gRecordDataSet when the table is added later.
            sTempString = "PA_FROM_BGMAX"
            BGMAXdata = New DataTable
            BGMAXdata.TableName = sTempString & "_DATA"

            ' Column names must match the indexer strings used in BGMAX_From_Proces exactly. A
            ' missing or misspelled column makes that assignment throw.
            BGMAXdata.Columns.Add(New DataColumn("Company", Type.GetType("System.String")))
            BGMAXdata.Columns.Add(New DataColumn("Reference", Type.GetType("System.String")))
            ' Typed as DateTime, so any value stored here must convert to a date.
            BGMAXdata.Columns.Add(New DataColumn("Created", Type.GetType("System.DateTime")))
            BGMAXdata.Columns.Add(New DataColumn("PaymentDate", Type.GetType("System.DateTime")))
            BGMAXdata.Columns.Add(New DataColumn("ExtraType", Type.GetType("System.String")))
            ' String column that receives whatever Zip returns for the HTML report.
            BGMAXdata.Columns.Add(New DataColumn("LastReportData", Type.GetType("System.String")))
            BGMAXdata.Columns.Add(New DataColumn("QuickSelect", Type.GetType("System.String")))
            BGMAXdata.Columns.Add(New DataColumn("Inputfile", Type.GetType("System.String")))
            BGMAXdata.Columns.Add(New DataColumn("ReportFile", Type.GetType("System.String")))

        Catch ex As Exception
            ' Logged only. BGMAX_From_Proces then carries on with whatever table exists at that
            ' point.
            LogMessage(">>> ERROR in BGMAX_InitTables: " & ex.Message, LogMessageEnum.eError, True)
            ' === END SUB WITH ERROR ===
        End Try

    End Sub

#Region "BGMAX classes"
    ''' <summary>
    ''' Fields of the initial record. The strings start empty and are overwritten by the parser.
    ''' </summary>
    Private Class clsBGMAX_01
        Public LayoutName As String = ""
        Public Version As String = ""
        ''' <summary>
        ''' The default is midnight on the same calendar day 100 years before now. The date is
        ''' formatted with a literal "00:00:00" time and parsed back. Both reports treat any value
        ''' 50 or more years old as absent and print an empty label.
        ''' </summary>
        Public WriteDate As Date = Date.ParseExact(Now.AddYears(-100).ToString("dd-MM-yyyy 00:00:00", System.Globalization.DateTimeFormatInfo.InvariantInfo), "dd-MM-yyyy HH:mm:ss", System.Globalization.DateTimeFormatInfo.InvariantInfo)
        Public TestMarker As String = ""

        ''' <summary>
        ''' Only trims the fixed-width padding. The values are otherwise kept as they appeared in
        ''' the file.
        ''' </summary>
        Public Sub Adjust()
            LayoutName = LayoutName.Trim
            Version = Version.Trim
            TestMarker = TestMarker.Trim
        End Sub
    End Class
    ''' <summary>
    ''' Fields of the opening record. Both giro numbers lose their leading zeros in Adjust.
    ''' </summary>
    Private Class clsBGMAX_05
        Public RecipientBankGiroNumber As String = ""
        Public RecipientPlusGiroNumber As String = ""
        Public Currency As String = ""

        Public Sub Adjust()
            ' Trim first, then strip zeros. For example, "0001234567" becomes "1234567". An
            ' all-zero field becomes "", with no "0" fallback.
            RecipientBankGiroNumber = RecipientBankGiroNumber.Trim.TrimStart(CChar("0"))
            RecipientPlusGiroNumber = RecipientPlusGiroNumber.Trim.TrimStart(CChar("0"))
            Currency = Currency.Trim
        End Sub
    End Class
    ''' <summary>
    ''' Fields of the deposit record. PaymentDay starts at the same 100-years-back default as the
    ''' initial record's timestamp.
    ''' </summary>
    Private Class clsBGMAX_15
        Public RecipientBankAccountNumber As String = ""
        ''' <summary>
        ''' Same 100-years-back midnight default as clsBGMAX_01.WriteDate.
        ''' </summary>
        Public PaymentDay As Date = Date.ParseExact(Now.AddYears(-100).ToString("dd-MM-yyyy 00:00:00", System.Globalization.DateTimeFormatInfo.InvariantInfo), "dd-MM-yyyy HH:mm:ss", System.Globalization.DateTimeFormatInfo.InvariantInfo)
        Public DepositSerialNumber As String = ""
        Public DepositAmount As String = ""
        Public Currency As String = ""
        Public NumberOfPayments As String = ""
        Public TypeOfDeposit As String = ""

        ''' <summary>
        ''' Normalises the deposit fields in place. It must run after all fields are assigned,
        ''' because it reads each raw substring.
        ''' </summary>
        Public Sub Adjust()
            ' An all-zero account number becomes "".
            RecipientBankAccountNumber = RecipientBankAccountNumber.Trim.TrimStart(CChar("0"))
            DepositSerialNumber = DepositSerialNumber.Trim
            ' For example, "00000042" becomes "42", and an all-zero count becomes "".
            NumberOfPayments = NumberOfPayments.Trim.TrimStart(CChar("0"))
            ' Drops the zero padding of the 18-digit amount. For example, "000000000000012345"
            ' becomes "12345".
            DepositAmount = DepositAmount.Trim.TrimStart(CChar("0"))
            ' Left-padding to three digits guarantees at least one digit before the comma. For
            ' example, "5" becomes "005", and an all-zero amount becomes "000".
            DepositAmount = DepositAmount.PadLeft(3, "0"c)
            If DepositAmount.Length > 2 Then
                ' Inserts a comma before the last two digits. For example, "12345" becomes
                ' "123,45", "005" becomes "0,05" and "000" becomes "0,00".
                DepositAmount = DepositAmount.Insert(DepositAmount.Length - 2, ",")
            End If
            Currency = Currency.Trim
            NumberOfPayments = NumberOfPayments.Trim.TrimStart("0")
            TypeOfDeposit = TypeOfDeposit.Trim
        End Sub
    End Class
    ''' <summary>
    ''' Fields of a payment record. The parser fills them from the shared layout, and Adjust
    ''' normalises them.
    ''' </summary>
    Private Class clsBGMAX_20
        Public RemittingBankGiroNumber As String = ""
        Public Ref As String = ""
        Public PaymentAmount As String = ""
        Public ReferenceCode As String = ""
        Public PaymentChannelCode As String = ""
        Public BGCserialnumber As String = ""
        Public SlipScanMarker As String = ""

        ''' <summary>
        ''' The giro number loses its leading zeros. The amount gets the same zero-strip,
        ''' three-digit padding and decimal comma as the deposit amount. The code and marker fields
        ''' are only trimmed.
        ''' </summary>
        Public Sub Adjust()
            RemittingBankGiroNumber = RemittingBankGiroNumber.Trim.TrimStart("0")
            Ref = Ref.Trim
            ' For example, "000000000000100000" becomes "100000" here, then "1000,00" after the
            ' comma is inserted.
            PaymentAmount = PaymentAmount.Trim.TrimStart("0")
            PaymentAmount = PaymentAmount.PadLeft(3, "0"c)
            If PaymentAmount.Length > 2 Then
                ' A payment of "7" minor units becomes "007" and then "0,07".
                PaymentAmount = PaymentAmount.Insert(PaymentAmount.Length - 2, ",")
            End If
            ReferenceCode = ReferenceCode.Trim
            PaymentChannelCode = PaymentChannelCode.Trim
            BGCserialnumber = BGCserialnumber.Trim
            SlipScanMarker = SlipScanMarker.Trim
        End Sub
    End Class
    ''' <summary>
    ''' Same fields as the payment record plus DeductionCode, filled from offset 70.
    ''' </summary>
    Private Class clsBGMAX_21
        Public RemittingBankGiroNumber As String = ""
        Public Ref As String = ""
        Public PaymentAmount As String = ""
        Public ReferenceCode As String = ""
        Public PaymentChannelCode As String = ""
        Public BGCserialnumber As String = ""
        Public SlipScanMarker As String = ""
        Public DeductionCode As String = ""

        ''' <summary>
        ''' Identical normalisation to the payment record, with the deduction code also trimmed.
        ''' </summary>
        Public Sub Adjust()
            RemittingBankGiroNumber = RemittingBankGiroNumber.Trim.TrimStart("0")
            Ref = Ref.Trim
            ' Amount formatting matches the payment record. For example, "000000000000000250"
            ' becomes "2,50".
            PaymentAmount = PaymentAmount.Trim.TrimStart("0")
            PaymentAmount = PaymentAmount.PadLeft(3, "0"c)
            If PaymentAmount.Length > 2 Then
                PaymentAmount = PaymentAmount.Insert(PaymentAmount.Length - 2, ",")
            End If
            ReferenceCode = ReferenceCode.Trim
            PaymentChannelCode = PaymentChannelCode.Trim
            BGCserialnumber = BGCserialnumber.Trim
            SlipScanMarker = SlipScanMarker.Trim
            DeductionCode = DeductionCode.Trim
        End Sub
    End Class
    ''' <summary>
    ''' Extra-reference record with the payment record's fields and normalisation.
    ''' </summary>
    Private Class clsBGMAX_22
        Public RemittingBankGiroNumber As String = ""
        Public Ref As String = ""
        Public PaymentAmount As String = ""
        Public ReferenceCode As String = ""
        Public PaymentChannelCode As String = ""
        Public BGCserialnumber As String = ""
        Public SlipScanMarker As String = ""

        ''' <summary>
        ''' The amount and giro handling repeats the payment record's steps exactly. A change to
        ''' amount formatting must be made in each of these classes to keep the reports consistent.
        ''' </summary>
        Public Sub Adjust()
            RemittingBankGiroNumber = RemittingBankGiroNumber.Trim.TrimStart("0")
            Ref = Ref.Trim
            PaymentAmount = PaymentAmount.Trim.TrimStart("0")
            PaymentAmount = PaymentAmount.PadLeft(3, "0"c)
            If PaymentAmount.Length > 2 Then
                PaymentAmount = PaymentAmount.Insert(PaymentAmount.Length - 2, ",")
            End If
            ReferenceCode = ReferenceCode.Trim
            PaymentChannelCode = PaymentChannelCode.Trim
            BGCserialnumber = BGCserialnumber.Trim
            SlipScanMarker = SlipScanMarker.Trim
        End Sub
    End Class
    ''' <summary>
    ''' Sundry-invoicing record with the payment record's fields and normalisation.
    ''' </summary>
    Private Class clsBGMAX_23
        Public RemittingBankGiroNumber As String = ""
        Public Ref As String = ""
        Public PaymentAmount As String = ""
        Public ReferenceCode As String = ""
        Public PaymentChannelCode As String = ""
        Public BGCserialnumber As String = ""
        Public SlipScanMarker As String = ""

        ''' <summary>
        ''' Same trimming and amount formatting as the payment record.
        ''' </summary>
        Public Sub Adjust()
            RemittingBankGiroNumber = RemittingBankGiroNumber.Trim.TrimStart("0")
            Ref = Ref.Trim
            PaymentAmount = PaymentAmount.Trim.TrimStart("0")
            PaymentAmount = PaymentAmount.PadLeft(3, "0"c)
            If PaymentAmount.Length > 2 Then
                PaymentAmount = PaymentAmount.Insert(PaymentAmount.Length - 2, ",")
            End If
            ReferenceCode = ReferenceCode.Trim
            PaymentChannelCode = PaymentChannelCode.Trim
            BGCserialnumber = BGCserialnumber.Trim
            SlipScanMarker = SlipScanMarker.Trim
        End Sub
    End Class
    ''' <summary>
    ''' Information-text record. Adjust only trims the 50-character field.
    ''' </summary>
    Private Class clsBGMAX_25
        Public InformationText As String = ""

        Public Sub Adjust()
            InformationText = InformationText.Trim
        End Sub
    End Class
    ''' <summary>
    ''' Payer-name record. PayersName is also the key used to build QuickSelect.
    ''' </summary>
    Private Class clsBGMAX_26
        Public PayersName As String = ""
        Public ExtraNameField As String = ""

        ''' <summary>
        ''' Trimming must happen before BGMAX_From_Proces reads PayersName as a collection key.
        ''' Otherwise the same name with different trailing padding would count as two names.
        ''' </summary>
        Public Sub Adjust()
            PayersName = PayersName.Trim
            ExtraNameField = ExtraNameField.Trim
        End Sub
    End Class
    ''' <summary>
    ''' Payer-address record. Both fields are only trimmed.
    ''' </summary>
    Private Class clsBGMAX_27
        Public PayersAddress As String = ""
        Public PayersPostcode As String = ""

        Public Sub Adjust()
            PayersAddress = PayersAddress.Trim
            PayersPostcode = PayersPostcode.Trim
        End Sub
    End Class
    ''' <summary>
    ''' Payer local-address record with country name and two-character country code, all trimmed.
    ''' </summary>
    Private Class clsBGMAX_28
        Public PayersLocalAddress As String = ""
        Public PayersCountry As String = ""
        Public PayersCountryCode As String = ""

        Public Sub Adjust()
            PayersLocalAddress = PayersLocalAddress.Trim
            PayersCountry = PayersCountry.Trim
            PayersCountryCode = PayersCountryCode.Trim
        End Sub
    End Class
    ''' <summary>
    ''' Corporate-identity record holding a single trimmed value.
    ''' </summary>
    Private Class clsBGMAX_29
        Public CorporateIdentityNumber As String = ""

        Public Sub Adjust()
            CorporateIdentityNumber = CorporateIdentityNumber.Trim
        End Sub
    End Class
    ''' <summary>
    ''' Trailer counters are kept as strings with leading zeros stripped.
    ''' </summary>
    Private Class clsBGMAX_70
        Public NumberOfPaymentRecords As String = ""
        Public NumberOfDeductionRecords As String = ""
        Public NumberOfExtraReferenceRecords As String = ""
        Public NumberOfDepositRecords As String = ""

        ''' <summary>
        ''' Each counter is trimmed and zero-stripped, then given "0" when nothing is left. The
        ''' report therefore shows "0" for an empty count instead of a blank.
        ''' </summary>
        Public Sub Adjust()
            ' For example, "00000003" becomes "3", while "00000000" becomes "" here and then "0"
            ' on the next line.
            NumberOfPaymentRecords = NumberOfPaymentRecords.Trim.TrimStart(CChar("0"))
            If NumberOfPaymentRecords = "" Then
                NumberOfPaymentRecords = "0"
            End If
            NumberOfDeductionRecords = NumberOfDeductionRecords.Trim.TrimStart(CChar("0"))
            If NumberOfDeductionRecords = "" Then
                NumberOfDeductionRecords = "0"
            End If
            NumberOfExtraReferenceRecords = NumberOfExtraReferenceRecords.Trim.TrimStart(CChar("0"))
            If NumberOfExtraReferenceRecords = "" Then
                NumberOfExtraReferenceRecords = "0"
            End If
            NumberOfDepositRecords = NumberOfDepositRecords.Trim.TrimStart(CChar("0"))
            If NumberOfDepositRecords = "" Then
                NumberOfDepositRecords = "0"
            End If
        End Sub
    End Class

#End Region

End Module
