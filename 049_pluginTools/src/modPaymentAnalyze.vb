' Runs one payment-file analysis command. It checks a licence, fills default flags into the
' positional argument array and can create the output folder, then sends the work to a
' format-specific routine chosen by the exact file-type text. Each run first resets two pieces of
' shared module state, the PA_CREATED date and gRecordDataSet. The remaining functions are
' helpers: one reverses text, one builds indented HTML report rows, and one packs text into
' length-prefixed, gzip-compressed Base64.
Imports System.ServiceModel
Imports System.IO.Compression
Imports System.IO
Imports System.IO.Path
Imports System.Text
Imports System.Web.UI.HtmlControls
Imports System.Web.UI.WebControls
Imports OfficeOpenXml

Module modPaymentAnalyze

  ''' <summary>
  ''' Holds only the date part, with the time at midnight, and is overwritten at the start of every
  ''' run.
  ''' </summary>
  Friend PA_CREATED As DateTime


  ''' <summary>
  ''' Data is positional: 1 is the mode, 2 the input file, 3 the file type, 6 the output path, and 9
  ''' to 11 are flags. Work happens only when both Data(1) and Data(10) are "0"; otherwise the run
  ''' just logs "-- Done". Exceptions are logged, not rethrown.
  ''' </summary>
  Friend Sub RunPaymentAnalyze(Data() As String, orgData() As String)
    Try

      If Not CheckPaymentAnalyzeLicense() Then
        LogMessage(">>> ERROR in " & gCommandName & ": no valid license found!", LogMessageEnum.eError, True)
        Exit Sub
      End If

      ' Empty flags get defaults before they are compared: create folder on, output-filename
      ' checkbox off, force delete off. Data needs at least twelve elements, or indexing throws
      ' into the outer handler.
      If Data(9) = "" Then Data(9) = "1" ' create directory
      If Data(10) = "" Then Data(10) = "0" ' checkbox - output filname
      If Data(11) = "" Then Data(11) = "0" ' hidden - force delete

      ' A new DataSet on each run means the dispatched routine never sees records from an earlier
      ' run.
      gRecordDataSet = New DataSet

      PA_CREATED = DateTime.Now.Date

      'Execute
      Select Case Data(10)
        Case "0"

          Select Case Data(1)
            Case "0"

              LogMessage("-- Running Payment Analyze - " & Data(3), LogMessageEnum.eNormal, gSettingsRuntime.Rows(0)("AutoLog"))
              LogMessage(" • inputfile: " & Data(2), LogMessageEnum.eNormal, gSettingsRuntime.Rows(0)("AutoLog"))
              LogMessage(" • filetype: " & Data(3), LogMessageEnum.eNormal, gSettingsRuntime.Rows(0)("AutoLog"))

              If Data(9) = "1" Then
                ' Only the folder part of Data(6) is created. If creating it fails, the run ends
                ' early without logging "-- Done".
                If Not DirectoryExists(GetDirectoryName(Data(6))) Then
                  Try
                    IO.Directory.CreateDirectory(GetDirectoryName(Data(6)))
                    LogMessage(" • created directory [" & GetDirectoryName(Data(6)) & "]", LogMessageEnum.eNormal, gSettingsRuntime.Rows(0)("AutoLog"))
                  Catch ex As Exception
                    LogMessage(">>> ERROR in " & gCommandName & ": Could not create directory [" & GetDirectoryName(Data(6)) & "]", LogMessageEnum.eError, True)
                    Exit Sub
                  End Try
                End If
              End If

              ' The match is exact and case-sensitive. An unknown type is logged as an error, yet
              ' "-- Done" still follows.
              Select Case Data(3)

'* BGC

                Case "From BGC Payments", "From BGC Cancellations", "From BGC Rejected Payments", "From BGC Reconciliation Report", "From BGC Returned Money Orders", "From BGC Stopped Payments"
                  modPaymentAnalyze_BGC._FROM_BGC(Data, orgData)
                Case "To BGC Domestic Payments", "To BGC International Payments"
                  modPaymentAnalyze_BGC._TO_BGC(Data, orgData)
                ' Salary files go through the same routine as domestic and international payments.
                Case "To BGC Salary"
                  modPaymentAnalyze_BGC._TO_BGC(Data, orgData)

'* NORDEA

                Case "From NORDEA DA1 (Domestic Payments)", "From NORDEA POR (Domestic Payments)", "From NORDEA DA1 (Cross-Border Payments)", "From NORDEA POR (Cross-Border Payments)"
                  modPaymentAnalyze_NORDEA._FROM_NORDEA(Data, orgData)
                Case "To NORDEA PO3 (Domestic Payments)", "To NORDEA PO3 (Cross-Border Payments)", "To NORDEA Salary"
                  modPaymentAnalyze_NORDEA._TO_NORDEA(Data, orgData)

'* SUS

                Case "From SUS Payments", "From SUS Salary"
                  ' The routines for this format and the two after it receive only Data, not
                  ' orgData.
                  FROM_SUS_Proces(Data)
                Case "To SUS Payments", "To SUS Salary"
                  TO_SUS_Proces(Data)

'* BGMAX

                Case "BGMAX"
                  BGMAX_From_Proces(Data)

'* TOTALIN

                Case "TOTALIN"
                  TOTALIN_FROM_Proces(Data)

                Case Else
                  LogMessage(">>> ERROR: unknown type: " & Data(3), LogMessageEnum.eError, True)
              End Select


          End Select
        Case Else
          ' do nothing

      End Select
      LogMessage("-- Done", LogMessageEnum.eNormal, gSettingsRuntime.Rows(0)("AutoLog"))

    Catch ex As Exception
      LogMessage(">>> ERROR in " & gCommandName & ": " & ex.Message, LogMessageEnum.eError, True)
    End Try
  End Sub


  ''' <summary>
  ''' Reverses UTF-16 code units, so a surrogate pair comes out split and in the wrong order.
  ''' </summary>
  Friend Function StringReverse(ByVal strText As String) As String
    Dim reversedArray As Char() = strText.ToCharArray()
    Array.Reverse(reversedArray)
    Return New String(reversedArray)
  End Function

  ''' <summary>
  ''' cellID is a 1-based indent level. The row gets cellID-1 spacer cells 25px wide, then a text
  ''' cell spanning the rest. For example, maxCells=4 and cellID=2 give one spacer plus a text cell
  ''' with colspan 3. Any error returns an empty row.
  ''' </summary>
  Friend Function ReportTableAddRow(maxCells As Integer, cellID As Integer, CellText As String, cssClass As String) As HtmlTableRow
    Try
      Dim nRow As New HtmlTableRow
      Dim cell As New HtmlTableCell
      Dim lbl As New Label
      If cellID > 1 Then
        Dim i As Integer
        For i = 1 To cellID - 1
          cell = New HtmlTableCell
          cell.Attributes.Add("style", "width:25px;")
          lbl = New Label
          lbl.Text = "&nbsp"
          cell.Controls.Add(lbl)
          nRow.Cells.Add(cell)
        Next i
        cell = New HtmlTableCell
        If cellID < maxCells Then
          cell.ColSpan = maxCells - cellID + 1
        End If
      Else
        If maxCells > cellID Then
          cell.ColSpan = maxCells
        End If
      End If
      If cssClass <> "" Then
        cell.Attributes.Add("class", cssClass)
      End If
      lbl.Text = CellText
      cell.Controls.Add(lbl)
      nRow.Cells.Add(cell)

      Return nRow
    Catch ex As Exception
      Return New HtmlTableRow
    End Try
  End Function

  ''' <summary>
  ''' Output is Base64 of a 4-byte prefix holding the original byte count in machine byte order,
  ''' followed by the gzip data. For example, "abc" gives a prefix of 03 00 00 00. Null, empty or
  ''' failing input returns "".
  ''' </summary>
  Friend Function Zip(ByVal text As String) As String
    Try
      If (If(text, "")) = "" Then
        Return ""
      Else

        Dim inputBytes As Byte() = Encoding.Default.GetBytes(text)
        Dim ms As MemoryStream = New MemoryStream()

        ' leaveOpen=True keeps ms readable after the gzip stream is disposed, and that disposal is
        ' what writes the gzip footer.
        Using gzip As GZipStream = New GZipStream(ms, CompressionMode.Compress, True)
          gzip.Write(inputBytes, 0, inputBytes.Length)
        End Using

        ms.Position = 0
        ' VB array bounds are inclusive, so Length-1 allocates exactly Length bytes, and +3 later
        ' leaves four spare bytes for the prefix.
        Dim compressed = New Byte(CInt(ms.Length - 1)) {}
        ms.Read(compressed, 0, compressed.Length)

        Dim gzBuffer = New Byte(compressed.Length + 3) {}

        Buffer.BlockCopy(compressed, 0, gzBuffer, 4, compressed.Length)
        Buffer.BlockCopy(BitConverter.GetBytes(inputBytes.Length), 0, gzBuffer, 0, 4)

        Return Convert.ToBase64String(gzBuffer)
      End If
    Catch ex As Exception
    End Try
    Return ""
  End Function

  ''' <summary>
  ''' Temporarily puts this application's identity into the shared gInfo fields for DongleCode.
  ''' Finally restores the caller's values on both success and exception, and an exception yields
  ''' False.
  ''' </summary>
  Friend Function CheckPaymentAnalyzeLicense() As Boolean

    Dim TMP_gInfoApplicationID As String = gInfo.ApplicationID
    Dim TMP_gInfoApplicationDATA As String = gInfo.ApplicationDATA

    Try
      gInfo.ApplicationID = "PaymentAnalyze"
      Select Case gInfo.Company
        Case "Obterel AB"
          gInfo.ApplicationDATA = "<APPLICATION_DATA>"
      End Select

      Dim nDongleCode As New DongleCode
      Return nDongleCode.CheckLicense

    Catch ex As Exception
      ' do nothing
    Finally
      gInfo.ApplicationID = TMP_gInfoApplicationID
      gInfo.ApplicationDATA = TMP_gInfoApplicationDATA
    End Try
    Return False
  End Function

End Module
