' Converts a Word document to PDF through clsWordDoc, first handling an existing target file and a
' missing output folder, and optionally making another printer the system default for the length
' of the export. RunExportDOC2PDF records the current default with DefaultPrinterName before
' switching to the printer named in Data(12) with SetDefaultPrinter. Its Finally block switches
' back and finalizes the document whether the export succeeded, failed, aborted early or threw.
' SetDefaultPrinter writes the windows/Device profile entry and broadcasts WM_WININICHANGE so that
' running programs re-read it.
Imports System.Drawing.Printing

Module modExportDOC2PDF
    Private Const HWND_BROADCAST As Long = &HFFFFL
    Private Const WM_WININICHANGE As Long = &H1A
#Region "API"
    Private Declare Function WriteProfileString Lib "kernel32" Alias "WriteProfileStringA" (
        ByVal lpszSection As String,
        ByVal lpszKeyName As String,
        ByVal lpszString As String) As Long

    Private Declare Function SendMessage Lib "user32" Alias "SendMessageA" (
        ByVal hwnd As IntPtr,
        ByVal wMsg As Integer,
        ByVal wParam As IntPtr,
        ByVal lparam As String) As IntPtr
#End Region
    Friend Sub RunExportDOC2PDF(Data() As String, orgData() As String)
        Dim myWordDoc As New clsWordDoc
        Dim lastPrinterName As String = Nothing
        Try
            'delete existing file if the case
            If Data(3) = "1" And FileExists(Data(2)) Then
                System.IO.File.Delete(Data(2))

            ElseIf Data(3) = "0" And FileExists(Data(2)) Then
                ' This Exit Sub still runs Finally, but lastPrinterName is still Nothing there, so
                ' no printer is restored.
                LogMessage("File [" & Data(2) & "] exists and OVERWRITE=off, aborting...", LogMessageEnum.eError, True)
                Exit Sub
            End If

            'create directory if it doesn't exist
            If Not DirectoryExists(System.IO.Path.GetDirectoryName(Data(2))) And Data(4) = "1" Then
                System.IO.Directory.CreateDirectory(System.IO.Path.GetDirectoryName(Data(2)))
            End If

            LogMessage("Opening Word document [" & Data(1) & "].....", LogMessageEnum.eNormal, gSettingsRuntime.Rows(0).Item("AutoLog"))
            ' Captured before any switch so that Finally can put it back.
            lastPrinterName = DefaultPrinterName()

            If Data(12) <> "[Default]" And Data(12) <> "" Then
                ' The test ignores case, so a current default of "Office" and a Data(12) of
                ' "OFFICE" cause no switch, and Finally then skips the restore too.
                If lastPrinterName.ToUpper <> Data(12).ToUpper Then
                    LogMessage(" • using printer " + Data(12), LogMessageEnum.eNormal, gSettingsRuntime.Rows(0).Item("AutoLog"))
                    SetDefaultPrinter(Data(12), "", "")
                End If
            End If

            If myWordDoc.OpenDocument(Data(1)) Then
                If myWordDoc.Export2PDF(Data) Then
                    LogMessage("Export complete.", LogMessageEnum.eNormal, gSettingsRuntime.Rows(0).Item("AutoLog"))
                Else
                    LogMessage(">>> ERROR: File not exported!", LogMessageEnum.eError, True)
                End If
            Else
                LogMessage(">>> ERROR opening document", LogMessageEnum.eError, True)
            End If

        Catch ex As Exception
            LogMessage(">>> ERROR in " & gCommandName & ": " & ex.Message, LogMessageEnum.eError, True)
            Exit Sub
        Finally
            ' This repeats the switching test, so a restore happens only when a switch was made.
            If lastPrinterName IsNot Nothing AndAlso Data(12) <> "" And Data(12) <> "[Default]" Then
                If lastPrinterName.ToUpper <> Data(12).ToUpper Then SetDefaultPrinter(lastPrinterName, "", "")
            End If
            myWordDoc.FinalizeDocument()
            myWordDoc = Nothing
        End Try
    End Sub

    ''' <summary>
    '''     Sets the default printer in the registry
    ''' </summary>
    Private Sub SetDefaultPrinter(ByVal PrinterName As String, ByVal DriverName As String, ByVal PrinterPort As String)
        Dim sPrinterAndPort As String, strSection As String, strKey As String
        ' Any exception is swallowed, so a failed switch is not logged and the export goes on with
        ' whatever printer is set.
        Try
            ' With empty driver and port, "Office" becomes "Office,,".
            sPrinterAndPort = PrinterName & "," & DriverName & "," & PrinterPort
            strSection = "windows"
            strKey = "Device"
            'Set default printer
            WriteProfileString(strSection, strKey, sPrinterAndPort)
            'Broadcast the message so that applications know that there was a change
            SendMessage(New IntPtr(HWND_BROADCAST), WM_WININICHANGE, IntPtr.Zero, "windows")
        Catch ex As Exception

        End Try
    End Sub

    Private Function DefaultPrinterName() As String
        ' A new PrinterSettings starts on the system default printer, so its PrinterName is the
        ' current default.
        Dim myPrinters As New Printing.PrinterSettings
        Try
            DefaultPrinterName = myPrinters.PrinterName
        Catch ex As Exception
            DefaultPrinterName = ""

        Finally
            myPrinters = Nothing
        End Try
    End Function
End Module
