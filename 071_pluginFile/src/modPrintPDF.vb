' Prints a PDF file with the GdPicture PDF component and, when another printer is named,
' temporarily makes it the Windows default printer. RunPrintPDF remembers the current default,
' switches to the target, registers the license key, loads the document and prints it. In Finally
' it closes the document and restores the saved printer.
Imports System.Drawing.Printing

Friend Module modPrintPDF

    Private Declare Function WriteProfileString Lib "kernel32" Alias "WriteProfileStringA" (ByVal lpszSection As String, ByVal lpszKeyName As String, ByVal lpszString As String) As Long
    Private Declare Function SendMessage Lib "user32" Alias "SendMessageA" (ByVal hwnd As IntPtr, ByVal wMsg As Integer, ByVal wParam As IntPtr, ByVal lparam As String) As IntPtr
    Private Const HWND_BROADCAST As Long = &HFFFF
    Private Const WM_WININICHANGE As Long = &H1A
    Private Const POSTSCRIPT_LEVEL As Integer = 2

    Friend Sub RunPrintPDF(ByVal Data() As String, ByVal orgData() As String)
        Dim tmp As String = ""
        Dim oGDPicturePDF As New GdPicture14.GdPicturePDF

        Try
            'refactor data
            If Data(4) = "" Then : Data(4) = "COM" : End If

            'save current default printer
            If Data(2) <> "Default Printer" Then
                ' tmp stays empty when Data(2) is 'Default Printer', and the same checks in
                ' Finally then skip the restore. The name comparison ignores case.
                tmp = DefaultPrinterName()
                If tmp.ToUpper <> Data(2).ToUpper Then
                    SetDefaultPrinter(Data(2), "", "")
                End If
            End If

            LogMessage("-- Printing PDF file [" & Data(1) & "] ...", LogMessageEnum.eNormal, gSettingsRuntime.Rows(0)("AutoLog"))

            'register
            Dim oLicenseManager As New GdPicture14.LicenseManager

            oLicenseManager.RegisterKEY(ReadSerial("GdPictureSDK_PDF"))

            oGDPicturePDF.LoadFromFile(Data(1), True)

            ' Data(4) turns on auto-rotation only when it is 1; an empty value was replaced by COM
            ' above, which leaves rotation off.
            If Data(4) = "1" Then
                LogMessage(" • auto rotate is enabled", LogMessageEnum.eNormal, gSettingsRuntime.Rows(0)("AutoLog"))
                oGDPicturePDF.PrintSetAutoRotation(True)
            End If

            If Data(3) = "1" Then
                LogMessage(" • fit to printer is enabled", LogMessageEnum.eNormal, gSettingsRuntime.Rows(0)("AutoLog"))
                ' A Data(3) of 1 selects PrintFit, and any other value uses Print. A non-OK status
                ' is logged with the component's last error but not thrown, so Done is still
                ' logged.
                If oGDPicturePDF.PrintFit() <> GdPicture14.GdPictureStatus.OK Then
                    LogMessage(">>> ERROR: " & oGDPicturePDF.PrintGetLastError(), LogMessageEnum.eError, True)
                End If
            Else
                If oGDPicturePDF.Print() <> GdPicture14.GdPictureStatus.OK Then
                    LogMessage(">>> ERROR: " & oGDPicturePDF.PrintGetLastError(), LogMessageEnum.eError, True)
                End If
            End If
        Catch ex As Exception
            LogMessage(">>> ERROR in " & gCommandName & ": " & ex.Message, LogMessageEnum.eError, True)
        Finally
            ' Runs after success or failure, so the document is closed and the original default
            ' printer is put back on every path.
            oGDPicturePDF.CloseDocument()
            If Data(2) <> "Default Printer" Then
                If tmp.ToUpper <> Data(2).ToUpper Then
                    SetDefaultPrinter(tmp, "", "")
                End If
            End If

            LogMessage("-- Done", LogMessageEnum.eNormal, gSettingsRuntime.Rows(0)("AutoLog"))
        End Try
    End Sub

    Private Sub SetDefaultPrinter(ByVal PrinterName As String, ByVal DriverName As String, ByVal PrinterPort As String)
        Try
            'set the default printer in the registry
            Dim sDevice As String = PrinterName & "," & DriverName & "," & PrinterPort
            WriteProfileString("windows", "Device", sDevice)

            'notify applications
            SendMessage(New IntPtr(HWND_BROADCAST), CInt(WM_WININICHANGE), IntPtr.Zero, "windows")
        Catch ex As Exception
            LogMessage(">>> ERROR in SetDefaultPrinter: " & ex.Message, LogMessageEnum.eError, True)
        End Try
    End Sub

    Private Function DefaultPrinterName() As String
        Dim oPS As New PrinterSettings

        Try
            ' A new PrinterSettings starts on the current default printer, so its name is the
            ' default; any exception yields an empty name.
            DefaultPrinterName = oPS.PrinterName
        Catch
            DefaultPrinterName = ""
        Finally
            oPS = Nothing
        End Try
    End Function

End Module
