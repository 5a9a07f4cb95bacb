' Turns plain text, given inline or read from a file, into a PDF file with GdPicture, wrapping
' words to the printable width and breaking pages when the text runs past the bottom margin.
' RunPDFCreatePdfFromText sets the page size, margins and font from the Data array. It then
' repeatedly calls GetsingleWord to consume the text buffer token by token and hands each finished
' line to DrawText. The module-level fields carry page geometry and the current vertical position
' between these calls, so they must be set before the first DrawText.
Option Explicit On

Imports System.IO 'SR
Imports System.Text

Module modPDFCreatePdfFromText

#Region "Global variables"

  Private _textSize As Single = 10.0F
  Private _fontID As String

  'Pagesize
  Private _pageWidth As Single = 215.9F
  ''' <summary>
  ''' Sizes are in millimetres, because the PDF measurement unit is switched to millimetres before
  ''' pages are created.
  ''' </summary>
  Private _pageHeight As Single = 279.4F

  'Margins
  Private _leftMargin As Single = 0.0F
  Private _rightMargin As Single = 0.0F
  Private _topMargin As Single = 0.0F
  Private _bottomMargin As Single = 0.0F
  'AvaibleWidth
  Private _avaibleWidth As Single = _pageWidth
  ''' <summary>
  ''' Set from the font's measured height once the font and size are known; it is the vertical step
  ''' after each drawn line.
  ''' </summary>
  Private _lineHeight As Single
  Private _avaibleHeight As Single = _pageHeight
  ''' <summary>
  ''' Current vertical drawing position in millimetres from the top; DrawText advances it and resets
  ''' it on each new page.
  ''' </summary>
  Private _posY As Single

  ''' <summary>
  ''' Tabs expand to the next multiple of this column count, measured in characters of the current
  ''' line.
  ''' </summary>
  Private Const _TabLength As Integer = 8 'spaces

#End Region

#Region "Public functions"
  ''' <summary>
  ''' Data(1) is the output path, Data(2) the page size name, Data(3) the orientation, Data(4) the
  ''' inline text, Data(5) the source mode, Data(6) the input file, Data(7) the font, Data(8) the
  ''' text size and Data(9) the single margin value. Errors are logged rather than raised.
  ''' </summary>
  Friend Sub RunPDFCreatePdfFromText(ByVal Data() As String, ByVal orgData() As String)
    Dim lic As New GdPicture14.LicenseManager
    lic.RegisterKEY(ReadSerial("GdPictureSDK_PDF"))      'fetch the license key

    Try
      Dim SingleLine As String = ""
      Dim Buffer As String
      Dim SingleWord As String
      'pagesize
      Select Case Data(2)
        Case "Letter"
          _pageWidth = 215.9
          _pageHeight = 279.4
        Case "Legal"
          _pageWidth = 215.9
          _pageHeight = 355.6
        Case "A0"
          _pageWidth = 841
          _pageHeight = 1189
        Case "A1"
          _pageWidth = 594
          _pageHeight = 841
        Case "A2"
          _pageWidth = 420
          _pageHeight = 594
        Case "A3"
          _pageWidth = 297
          _pageHeight = 420
        Case "A4"
          _pageWidth = 210
          _pageHeight = 297
        Case "A5"
          _pageWidth = 148
          _pageHeight = 210
        Case "A6"
          _pageWidth = 105
          _pageHeight = 148
        Case "B0"
          _pageWidth = 1000
          _pageHeight = 1414
        Case "B1"
          _pageWidth = 707
          _pageHeight = 1000
        Case "B2"
          _pageWidth = 500
          _pageHeight = 707
        Case "B3"
          _pageWidth = 353
          _pageHeight = 500
        Case "B4"
          _pageWidth = 250
          _pageHeight = 353
        Case "B5"
          _pageWidth = 176
          _pageHeight = 250
        Case "B6"
          _pageWidth = 125
          _pageHeight = 176
      End Select

      'orientation
      If Data(3) = "LANDSCAPE" Then
        Dim Temp As Single = _pageWidth
        _pageWidth = _pageHeight
        _pageHeight = Temp
      End If

      'margins
      _leftMargin = Single.Parse(Data(9))
      _rightMargin = Single.Parse(Data(9))
      _topMargin = Single.Parse(Data(9))
      _bottomMargin = Single.Parse(Data(9))

      'textsize
      _textSize = Single.Parse(Data(8))

      _avaibleWidth = _pageWidth - _leftMargin - _rightMargin
      ' Only the bottom margin is subtracted, because _avaibleHeight is compared directly with
      ' _posY, which already includes the top margin.
      _avaibleHeight = _pageHeight - _bottomMargin

      'content delivery
      If Data(5) = "FILE" Then
        LogMessage("--- Creating PDF file [" & Data(1) & "] from file [" & Data(6) & "]...", LogMessageEnum.eNormal, gSettingsRuntime.Rows(0).Item("AutoLog"))
        Using SR As StreamReader = New StreamReader(Data(6), System.Text.Encoding.Default)
          Buffer = SR.ReadToEnd
        End Using
      Else
        LogMessage("--- Creating PDF file [" & Data(1) & "] from text...", LogMessageEnum.eNormal, gSettingsRuntime.Rows(0).Item("AutoLog"))
        ' Inline text marks line breaks with "}%{", which become CRLF here.
        Buffer = Replace(Data(4), "}%{", vbCrLf)
      End If
      LogMessage(" • pagesize: " & Data(2) & " (" & Data(3) & ")", LogMessageEnum.eNormal, gSettingsRuntime.Rows(0).Item("AutoLog"))

      'Check
      If _avaibleHeight < 10 Or _avaibleWidth < 10 Then
        LogMessage(">>> ERROR: Area too small to write on, please make margins smaller, or pick a larger paper size", LogMessageEnum.eError, True)  'error
        Exit Sub
      End If

      'Fix linefeed
      Dim bufferlenght As Integer = Buffer.Length
      ' CRLF must be collapsed before lone LF; in the reverse order each CRLF would become two CRs
      ' and produce an extra break.
      Buffer = Buffer.Replace(vbCrLf, vbCr)
      Buffer = Buffer.Replace(vbLf, vbCr)

      Using myPDF As New GdPicture14.GdPicturePDF
        myPDF.NewPDF()

        'Font
        Select Case Data(7)
          Case "Courier"
            _fontID = myPDF.AddStandardFont(GdPicture14.PdfStandardFont.PdfStandardFontCourierBold)
          Case "Helvetica"
            _fontID = myPDF.AddStandardFont(GdPicture14.PdfStandardFont.PdfStandardFontHelveticaBold)
          Case "Times Roman"
            _fontID = myPDF.AddStandardFont(GdPicture14.PdfStandardFont.PdfStandardFontTimesBold)
        End Select
        'Set origin to top left
        myPDF.SetOrigin(GdPicture14.PdfOrigin.PdfOriginTopLeft)

        'Stellt die Messeinheit auf mm
        myPDF.SetMeasurementUnit(GdPicture14.PdfMeasurementUnit.PdfMeasurementUnitMillimeter)
        'Erstellt eine neue Seite
        Dim myStatus As GdPicture14.GdPictureStatus = myPDF.NewPage(_pageWidth, _pageHeight)

        'Stellt die Schriftgröße
        myPDF.SetMeasurementUnit(GdPicture14.PdfMeasurementUnit.PdfMeasurementUnitPoint)
        myPDF.SetTextSize(_textSize)
        _lineHeight = myPDF.GetTextHeight(_fontID, _textSize) / 2
        myPDF.SetMeasurementUnit(GdPicture14.PdfMeasurementUnit.PdfMeasurementUnitMillimeter)

        If myStatus <> 0 Then
          LogMessage(">>> ERROR [1] : " & myStatus.ToString, LogMessageEnum.eError, True)  'error
          Exit Sub
        End If

        ' The first line is placed one line height below the top margin.
        _posY = _topMargin + _lineHeight

        Do Until Buffer = ""
          SingleWord = GetsingleWord(Buffer)
          Select Case SingleWord
            ' Each CR flushes the current line. An empty or blank line draws nothing and does not
            ' move _posY, so consecutive line breaks produce no blank gap.
            Case vbCr 'CR
              myStatus = DrawText(SingleLine, myPDF)
              If myStatus <> 0 Then
                LogMessage(">>> ERROR [2] : " & myStatus.ToString, LogMessageEnum.eError, True)  'error
                Exit Sub
              End If
            Case vbFormFeed 'NEW PAGE
              myStatus = DrawText(SingleLine, myPDF)
              If myStatus <> 0 Then
                LogMessage(">>> ERROR [3] : " & myStatus.ToString, LogMessageEnum.eError, True)  'error
                Exit Sub
              End If
              ' Pushing _posY past the page height makes the next non-blank DrawText start a new
              ' page.
              _posY += _pageHeight

            Case vbTab
              ' The loop always adds at least one space. A line of length 3 gets 5 spaces to reach
              ' 8, and a line already of length 8 gets 8 more.
              Do
                SingleLine &= " "
              Loop Until ((SingleLine.Length Mod _TabLength) = 0)

            Case Else
              ' The word is appended only if the whole line still fits. Otherwise the line is
              ' flushed and the word, with its leading spaces, starts the next line. A word wider
              ' than the area on its own is never split.
              If myPDF.GetTextWidth(_fontID, _textSize, SingleLine & SingleWord) > _avaibleWidth Then
                myStatus = DrawText(SingleLine, myPDF)
                If myStatus <> 0 Then
                  LogMessage(">>> ERROR [4] : " & myStatus.ToString, LogMessageEnum.eError, True)  'error
                  Exit Sub
                End If

                SingleLine = SingleWord
              Else
                SingleLine &= SingleWord

              End If

          End Select

        Loop

        ' Flushes whatever remains after the buffer is used up.
        myStatus = DrawText(SingleLine, myPDF)
        If myStatus <> 0 Then
          LogMessage(">>> ERROR [5] : " & myStatus.ToString, LogMessageEnum.eError, True)  'error
          Exit Sub
        End If
        'Save in the designed directory
        myStatus = myPDF.SaveToFile(Data(1), False)
        If myStatus <> 0 Then
          LogMessage(">>> ERROR saving the PDF: " & myStatus.ToString, LogMessageEnum.eError, True)  'error
        Else
          LogMessage(" • " & bufferlenght.ToString & " bytes written to PDF", LogMessageEnum.eNormal, gSettingsRuntime.Rows(0).Item("AutoLog"))
          LogMessage("--- Done", LogMessageEnum.eNormal, gSettingsRuntime.Rows(0).Item("AutoLog"))
        End If

      End Using



    Catch ex As Exception
      LogMessage(">>> ERROR in " & gCommandName & ": " & ex.Message, LogMessageEnum.eError, True)  'error
    End Try

  End Sub

#End Region

#Region "Private functions"

  ''' <summary>
  ''' ByRef TextToDraw lets the caller's line be cleared here after drawing, or when it is blank.
  ''' The page break is checked before drawing, so a new page is only added when there is text to
  ''' put on it.
  ''' </summary>
  Private Function DrawText(ByRef TextToDraw As String, ByRef myPDF As GdPicture14.GdPicturePDF) As GdPicture14.GdPictureStatus
    Try
      Dim result As GdPicture14.GdPictureStatus
      If Trim(TextToDraw) <> "" Then
        If _posY >= _avaibleHeight Then
          result = myPDF.NewPage(_pageWidth, _pageHeight)
          If result <> 0 Then
            LogMessage(">>> ERROR in " & gCommandName & ": " & result.ToString, LogMessageEnum.eError, True)
            Return result
          End If
          _posY = _topMargin + _lineHeight
          ' The text size is applied again on every newly added page before drawing.
          myPDF.SetTextSize(_textSize)
        End If
        result = myPDF.DrawText(_fontID, _leftMargin, _posY, TextToDraw)
        If result <> 0 Then
          LogMessage(">>> ERROR in " & gCommandName & ": " & result.ToString, LogMessageEnum.eError, True)
          Return result
        End If
        TextToDraw = ""
        _posY += _lineHeight
      Else
        TextToDraw = ""
      End If
      Return result
    Catch ex As Exception
      LogMessage(">>> ERROR in DrawText: " & ex.Message, LogMessageEnum.eError, True)  'error
      Return GdPicture14.GdPictureStatus.Aborted

    End Try
  End Function

  ''' <summary>
  ''' Removes the next token from the front of Buffer and returns it. A CR, form feed or tab is
  ''' returned alone. Otherwise the token is any run of spaces plus the non-space, non-control
  ''' characters after it, up to the next space or control character.
  ''' </summary>
  Private Function GetsingleWord(ByRef Buffer As String) As String
    Try
      Dim myIndex As Integer = 0
      Dim myChar As String = Buffer.Substring(myIndex, 1)
      If myChar = vbCr Or myChar = vbFormFeed Or myChar = vbTab Then
        myIndex += 1
        Buffer = Buffer.Substring(myIndex)
        Return myChar
      End If
      ' For example, "  ab" followed by CR and "cd" returns "  ab" and leaves the CR and "cd" in
      ' Buffer. The space loop below collects leading spaces, and the following loop collects the
      ' word.
      GoTo TEST_WHITESPACE
NEXT_WHITESPACE:
      myIndex += 1
      If myIndex < Buffer.Length Then
        myChar = Buffer.Substring(myIndex, 1)
      End If
TEST_WHITESPACE:
      ' The space loop stops at the first non-space character or at the end of the buffer.
      If myChar = " " And myIndex < Buffer.Length Then GoTo NEXT_WHITESPACE

TEST_NEW_WHITESPACE:
      If myChar <> " " And myChar <> vbCr And myChar <> vbFormFeed And myChar <> vbTab And myIndex < Buffer.Length Then
        myIndex += 1
        ' At the end of the buffer myChar keeps its last value, and the myIndex check in the
        ' condition ends the loop. For "ab", myIndex stops at 2 and the whole string is returned.
        If myIndex < Buffer.Length Then
          myChar = Buffer.Substring(myIndex, 1)
        End If
        GoTo TEST_NEW_WHITESPACE
      End If

      Dim mySingleWord As String = Buffer.Substring(0, myIndex)
      Buffer = Buffer.Substring(myIndex)
      Return mySingleWord

    Catch ex As Exception
      LogMessage(">>> ERROR in GetsingleWord: " & ex.Message, LogMessageEnum.eError, True)  'error
    End Try
    ' Reached only after an exception, such as a call with an empty buffer; the empty result then
    ' ends the caller's loop because Buffer is empty.
    Return ""
  End Function

#End Region

End Module
