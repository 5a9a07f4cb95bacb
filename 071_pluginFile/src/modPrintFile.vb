''' <summary>
''' Prints a document to the printer named in Data(2). By default it starts the document's
''' associated program with the "print" verb; when Data(4) is "1" it sends the file raw through
''' RawPrinterHelper. In both cases the named printer is first made the Windows default if it
''' differs, ignoring case, from the current one. The previous default is restored in the Finally
''' block.
''' </summary>
Module modPrintFile

#Region "Variables"
    Private Declare Function WriteProfileString Lib "kernel32" Alias "WriteProfileStringA" (ByVal lpszSection As String, ByVal lpszKeyName As String, ByVal lpszString As String) As Long
    Private Declare Function SendMessage Lib "user32" Alias "SendMessageA" (ByVal hwnd As IntPtr, ByVal wMsg As Integer, ByVal wParam As IntPtr, ByVal lparam As String) As IntPtr
    Private Const HWND_BROADCAST As Long = &HFFFF
    Private Const WM_WININICHANGE As Long = &H1A

#End Region

#Region "Subs and Functions"

    Friend Sub RunPrintFile(Data() As String, orgData() As String)
        ' Read before anything changes so that Finally can restore it.
        Dim sDefaultPrinter As String = DefaultPrinterName()
        Dim oPrintProcess As Process = Nothing
        Dim bStarted As Boolean = False
        Try
            If Data(2).ToUpper <> sDefaultPrinter.ToUpper Then
                SetDefaultPrinter(Data(2), "", "")
            End If

            If Data(4) <> "1" Then
                LogMessage("-- Printing document [" & Data(1) & "] to printer [" & Data(2) & "] using associated program...", LogMessageEnum.eNormal, gSettingsRuntime.Rows(0)("AutoLog"))
                oPrintProcess = New Process
                oPrintProcess.StartInfo.FileName = Data(1)
                oPrintProcess.StartInfo.Verb = "print"
                oPrintProcess.StartInfo.CreateNoWindow = True
                bStarted = oPrintProcess.Start()
                If oPrintProcess.HasExited = False Then
                    ' Waits at most Data(3) seconds, so 30 gives 30000 ms. A process still running
                    ' after that is treated as timed out in the Finally block.
                    oPrintProcess.WaitForExit(Integer.Parse(Data(3)) * 1000)
                End If
            Else
                LogMessage("-- Printing document [" & Data(1) & "] directly to printer [" & Data(2) & "]...", LogMessageEnum.eNormal, gSettingsRuntime.Rows(0)("AutoLog"))
                'Send file directly to printer
                RawPrinterHelper.SendFileToPrinter(Data(2), Data(1))
            End If

        Catch ex As Exception
            LogMessage(">>> ERROR in " & gCommandName & ": " & ex.Message, LogMessageEnum.eError, True)
            Exit Sub
        Finally
            If Data(4) <> "1" Then
                ' CloseMainWindow is tried first, and Kill follows only if the process is still
                ' running.
                If bStarted AndAlso oPrintProcess.HasExited = False Then
                    oPrintProcess.CloseMainWindow()
                    If oPrintProcess.HasExited = False Then
                        oPrintProcess.Kill()
                    End If
                    oPrintProcess.Close()
                    LogMessage("Timeout, print proces terminated!", LogMessageEnum.eNormal, gSettingsRuntime.Rows(0)("AutoLog"))
                End If
                If oPrintProcess IsNot Nothing Then
                    oPrintProcess.Close()
                End If
            End If
            If Data(2).ToUpper <> sDefaultPrinter.ToUpper Then
                SetDefaultPrinter(sDefaultPrinter, "", "")
            End If
            LogMessage("-- Document printed", LogMessageEnum.eNormal, gSettingsRuntime.Rows(0)("AutoLog"))
        End Try
    End Sub

    ''' <summary>
    ''' Writes "name,driver,port" to the Device key of the windows section and broadcasts
    ''' WM_WININICHANGE so running programs see the new default. Driver and port are passed empty
    ''' here.
    ''' </summary>
    Private Sub SetDefaultPrinter(ByVal PrinterName As String, ByVal DriverName As String, ByVal PrinterPort As String)
        Try
            Dim strValue, strSection, strKey As String
            strValue = PrinterName & "," & DriverName & "," & PrinterPort
            strSection = "windows"
            strKey = "Device"
            WriteProfileString(strSection, strKey, strValue)
            SendMessage(New IntPtr(HWND_BROADCAST), CInt(WM_WININICHANGE), IntPtr.Zero, "windows")
        Catch ex As Exception
            LogMessage(">>> ERROR in SetDefaultPrinter: " & ex.Message, LogMessageEnum.eError, True)
            Exit Sub
        End Try
    End Sub

    ''' <summary>
    ''' A new PrinterSettings starts on the system default printer, so its PrinterName is the
    ''' current default. Any exception gives an empty string.
    ''' </summary>
    Private Function DefaultPrinterName() As String
        Dim oPS As New System.Drawing.Printing.PrinterSettings

        Try
            DefaultPrinterName = oPS.PrinterName
        Catch
            DefaultPrinterName = ""
        Finally
            oPS = Nothing
        End Try
    End Function

#End Region

End Module
