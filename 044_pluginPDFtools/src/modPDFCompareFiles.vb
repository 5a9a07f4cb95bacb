' Compares the extracted text of two PDFs over the same page range and writes the differing lines
' to the result file in Data(3). Each PDF's page text is first written to its own temp file.
' CompareFiles then reads both temp files back line by line into FileDifference records, which are
' written out as File1/File2 pairs. The temp paths are created before the Try, so the Finally
' block can remove them whether the comparison succeeds or fails.
Imports System.IO
Imports GdPicture14
Imports pluginPDFtools.modCommon.LogMessageEnum

Module modPDFCompareFiles
    Friend Sub RunPDFCompareFiles(Data() As String, orgData() As String)
        '--- Compare PDF Files
        Dim objLicenseManager As New LicenseManager

        '--- Register the SDK with the license key
        objLicenseManager.RegisterKEY(ReadSerial("GdPictureSDK_PDF"))

        ' GetTempFileName creates an empty file right away, and both files are deleted in the
        ' Finally block below.
        Dim file1 As String = System.IO.Path.GetTempFileName
        Dim file2 As String = System.IO.Path.GetTempFileName

        Try
            LogMessage("--- Comparing PDF file [" & Data(1) & "] with [" & Data(2) & "]...", eNormal, gSettingsRuntime.Rows(0).Item("AutoLog"))

            ' Integer.Parse throws on empty or non-numeric input, which ends in the logged error.
            ' A start of 0 means page 1, and a stop of 0 means the last page of the first file.
            Dim startpage As Integer = Integer.Parse(Data(4))
            Dim stoppage As Integer = Integer.Parse(Data(5))
            If startpage = 0 Then startpage = 1

            Dim FileContents As String = ""

            LogMessage(" • comparing files...", eNormal, gSettingsRuntime.Rows(0).Item("AutoLog"))

            FileContents = ""

            '--- Load file #1
            Using objGdPicture As New GdPicturePDF
                If objGdPicture.LoadFromFile(Data(1), False) <> GdPictureStatus.OK Then
                    Throw New Exception("Unable to load PDF file [" & Data(1) & "]: " & objGdPicture.GetStat.ToString)
                End If

                If stoppage = 0 Then stoppage = objGdPicture.GetPageCount

                For I = startpage To stoppage
                    objGdPicture.SelectPage(I)
                    ' A newline after each page keeps one page's last line apart from the next
                    ' page's first, though a page's own text can span several lines.
                    FileContents += objGdPicture.GetPageText & vbNewLine
                Next

                ' Written and later read back with the same Encoding.Default, so both texts pass
                ' through the same encoding before they are compared.
                File.WriteAllText(file1, FileContents, System.Text.Encoding.Default)
            End Using

            FileContents = ""

            '--- Load file #2
            Using objGdPicture As New GdPicturePDF
                If objGdPicture.LoadFromFile(Data(2), False) <> GdPictureStatus.OK Then
                    Throw New Exception("Unable to load PDF file [" & Data(2) & "]: " & objGdPicture.GetStat.ToString)
                End If

                ' stoppage was already set from the first file, so the second file is read over
                ' the same page range as the first.
                If stoppage = 0 Then stoppage = objGdPicture.GetPageCount

                For I = startpage To stoppage
                    objGdPicture.SelectPage(I)
                    FileContents += objGdPicture.GetPageText & vbNewLine
                Next

                File.WriteAllText(file2, FileContents, System.Text.Encoding.Default)
            End Using

            Dim differences As List(Of FileDifference) = CompareFiles(file1, file2)

            '--- Write logfile
            If FileExists(Data(3)) Then File.Delete(Data(3))

            ' Each difference is appended, which is why any existing result file is deleted just
            ' before. FilePosition is the line number within the joined page text, not a page
            ' number.
            For Each difference As FileDifference In differences
                File.AppendAllText(Data(3), "File1:" & difference.FilePosition.ToString & ":" & difference.File1Content & vbNewLine)
                File.AppendAllText(Data(3), "File2:" & difference.FilePosition.ToString & ":" & difference.File2Content & vbNewLine & vbNewLine)
            Next difference

            If differences.Count = 0 Then
                LogMessage(" • no differences were found", eNormal, gSettingsRuntime.Rows(0).Item("AutoLog"))
            ElseIf differences.Count = 1 Then
                LogMessage(" • 1 difference was found", eNormal, gSettingsRuntime.Rows(0).Item("AutoLog"))
            Else
                LogMessage(" • " & differences.Count.ToString & " differences were found", eNormal, gSettingsRuntime.Rows(0).Item("AutoLog"))
            End If

            LogMessage(" • result saved to [" & Data(3) & "]", eNormal, gSettingsRuntime.Rows(0).Item("AutoLog"))

            LogMessage("--- Done", eNormal, gSettingsRuntime.Rows(0).Item("AutoLog"))
        Catch ex As Exception
            LogMessage(">>> ERROR in " & gCommandName & ": " & ex.Message, eError, True)
        Finally
            If FileExists(file1) Then File.Delete(file1)
            If FileExists(file2) Then File.Delete(file2)
        End Try
    End Sub

    ''' <summary>
    ''' Returns an empty list when both paths are equal. Returns Nothing when either file is missing
    ''' or reading fails.
    ''' </summary>
    Private Function CompareFiles(ByVal file1 As String, ByVal file2 As String) As List(Of FileDifference)
        Try
            Dim differences As List(Of FileDifference) = New List(Of FileDifference)
            If file1 <> file2 Then
                If FileExists(file1) AndAlso FileExists(file2) Then
                    ' Line numbers start at 1 and advance once per pair of lines compared.
                    Dim currentLine As Long = 1
                    ' use text reader to read the files line by line
                    Using reader1 As System.IO.StreamReader = New System.IO.StreamReader(file1, System.Text.Encoding.Default),
                        reader2 As System.IO.StreamReader = New System.IO.StreamReader(file2, System.Text.Encoding.Default)
                        Dim line1, line2 As String
                        'check if we are at the end of both files
                        While Not reader1.EndOfStream OrElse Not reader2.EndOfStream
                            'check whether we are at the end of the first file, or read the current line
                            If Not reader1.EndOfStream Then
                                line1 = reader1.ReadLine()
                            Else
                                line1 = ""
                            End If
                            'check whether we are at the end of the second file, or read the current line
                            If Not reader2.EndOfStream Then
                                line2 = reader2.ReadLine()
                            Else
                                line2 = ""
                            End If
                            'compare both lines and store them if different
                            If line1 <> line2 Then
                                differences.Add(New FileDifference(line1, line2, CType(currentLine, Long)))
                            End If
                            'increment the line counter
                            currentLine += 1
                        End While
                    End Using
                Else
                    differences = Nothing
                    Return differences
                End If
            End If
            Return differences
        Catch ex As Exception
            LogMessage(">>> ERROR in CompareFiles: " & ex.Message, eError, True)
            Return Nothing
        End Try
    End Function

    ''' <summary>
    ''' Read-only record of one differing line pair and its 1-based line number.
    ''' </summary>
    Private Class FileDifference
        Public Sub New(content1 As String, content2 As String, position As Long)
            _Content1 = content1
            _Content2 = content2
            _Line = position
        End Sub

        Private _Content1 As String
        Private _Content2 As String
        Private _Line As Long

        Public ReadOnly Property File1Content() As String
            Get
                Return _Content1
            End Get
        End Property

        Public ReadOnly Property File2Content() As String
            Get
                Return _Content2
            End Get
        End Property

        Public ReadOnly Property FilePosition() As Long
            Get
                Return _Line
            End Get
        End Property
    End Class

End Module
